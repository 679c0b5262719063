' Lets a user place events into a weekly timetable grid by hand and checks each placement against
' rooms, holidays, teachers and the event's own scope. Room and holiday checks query in-memory
' tables (mdtKeHoachTuan, mdtLichBanNgayNghi, mListSuKien), while the other checks hand off to
' mbllThoiKhoaBieu and return its message string. Focusing an event row stores that event's ID,
' week range and date range in form fields, which later checks read. Dragging is split across
' handlers: MouseDown records the press in downHitInfo, a MouseMove turns it into a DoDragDrop of
' the row's DataRow, and DragOver accepts only a DataRow.
Imports System.Data.SqlClient
Imports ESS.Bussines
Imports ESS.Utility
Imports ESS.Utility.DuLieu
Imports ESS.Utility.File
Imports DevExpress.XtraSplashScreen
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid
Imports DevExpress.XtraCharts
Imports c1.C1Excel
Imports DevExpress.XtraEditors.Repository
Imports ESS.Bussines.SqlTextClient
Imports DevExpress.LookAndFeel
Imports DevExpress.Utils.Menu

Partial Public Class lorlaVia_XepThoiKhoaBieuThuCong
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Turns the week range into a date range using the week-plan table: the start date is the
    ''' Tu_ngay of the first week's row and the end date is the Den_ngay of the last week's row. It
    ''' then looks for matching events in mListSuKien. An event with no room (ID_phong 0), or a
    ''' start or end week missing from the plan, returns False, so unknown weeks count as no clash.
    ''' </summary>
    Private Function isTrungLichPhongHoc(ByVal sk As Su_kienModel, ByVal thu As Integer, ByVal tiet As Integer, ByVal Tu_nam As Integer, ByVal Den_nam As Integer, ByVal Tu_tuan As Integer, ByVal Den_tuan As Integer) As Boolean
        Dim Tu_ngay As Date
        Dim Den_ngay As Date
        If sk.ID_phong = 0 Then Return False
        ' Only integers are joined into the filter, and the first matching row is used; for
        ' example, Nam = 2 with Tuan_thu = 5 selects week 5 of that year.
        Dim drsTuan1 As DataRow() = mdtKeHoachTuan.Select("Nam = " & Tu_nam & " AND " & "Tuan_thu = " & Tu_tuan)
        If drsTuan1.Length > 0 Then
            Tu_ngay = CDate(drsTuan1(0).Item("Tu_ngay").ToString())
        Else
            Return False
        End If
        Dim drsTuanN As DataRow() = mdtKeHoachTuan.Select("Nam = " & Den_nam & " AND " & "Tuan_thu = " & Den_tuan)
        If drsTuanN.Length > 0 Then
            Den_ngay = CDate(drsTuanN(0).Item("Den_ngay").ToString())
        Else
            Return False
        End If

        ' Counts as a clash only when another event has the same event type, room, day
        ' and period, and its dates overlap this range. The three date tests together cover every
        ' overlap, and touching end dates count. For example, 10–20 against 15–30 matches the
        ' first test.
        Dim lSK = (From p In mListSuKien
                   Where p.IDLoaiSK = sk.IDLoaiSK _
                   And p.ID_phong = sk.ID_phong _
                   And p.Thu = thu And p.Tiet = tiet _
                   And ((Tu_ngay <= p.Tu_ngay And Den_ngay >= p.Tu_ngay) Or (Tu_ngay >= p.Tu_ngay And Den_ngay <= p.Den_ngay) Or (Tu_ngay <= p.Den_ngay And Den_ngay >= p.Den_ngay))
                   ).ToList
        ' Any single match is enough to report a clash; the matched events themselves are not
        ' used.
        If lSK.Count > 0 Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Returns True when a holiday row lists this weekday and its week range overlaps the event's
    ''' weeks. A missing or empty holiday table means no holiday clash.
    ''' </summary>
    Private Function isTrungNgayNghi(ByVal sk As Su_kienModel, ByVal Thu As Integer) As Boolean
        If IsNothing(mdtLichBanNgayNghi) Then Return False
        If mdtLichBanNgayNghi.Rows.Count = 0 Then Return False
        ' The weekday test is a text LIKE on the Thus column, so Thu 2 matches a value such as
        ' "2,5". The week test is a standard overlap check: holiday weeks 5–6 against event weeks
        ' 6–10 gives 5 <= 10 and 6 >= 6, which is a clash.
        Dim filter As String = "(Thus Like '%" & Thu & "%') AND " & _
                               "(Tu_tuan <= " & sk.Den_tuan & " And Den_tuan >= " & sk.Tu_tuan & ")"
        Dim arr As DataRow() = mdtLichBanNgayNghi.Select(filter)
        If arr.Length > 0 Then Return True
        Return False
    End Function
    ''' <summary>
    ''' Passes a teacher placement straight to mbllThoiKhoaBieu. The string it returns is the check
    ''' result and is not read here.
    ''' </summary>
    Private Function isTrungLichGiaoVienMessage(ByVal sk As Su_kienModel, ByVal ID_cb As String,
                                                ByVal thu As Integer,
                                                ByVal tiet As Integer,
                                                ByVal Tu_ngay As Date,
                                                ByVal Den_ngay As Date) As String
        Return mbllThoiKhoaBieu.isGiaoVienOK_Message(sk, ID_cb, thu, tiet, Tu_ngay, Den_ngay)
    End Function
    ''' <summary>
    ''' Uses the same parameters as the teacher check but calls a different business-layer check,
    ''' isGiaoVienCoSoOK_Message.
    ''' </summary>
    Private Function isKiemTraCoSoGiaoVienMessage(ByVal sk As Su_kienModel, ByVal ID_cb As String,
                                                ByVal thu As Integer,
                                                ByVal tiet As Integer,
                                                ByVal Tu_ngay As Date,
                                                ByVal Den_ngay As Date) As String
        Return mbllThoiKhoaBieu.isGiaoVienCoSoOK_Message(sk, ID_cb, thu, tiet, Tu_ngay, Den_ngay)
    End Function
    ''' <summary>
    ''' Takes no dates of its own and uses mTu_ngay/mDen_ngay. These are set in
    ''' crdSuKien_FocusedRowChanged, so the result follows the event focused last.
    ''' </summary>
    Private Function isTrungLichPhamViMessage(ByVal sk As Su_kienModel, ByVal thu As Integer, ByVal tiet As Integer) As String
        Return mbllThoiKhoaBieu.isPhamViOK_Message(sk, thu, tiet, mTu_ngay, mDen_ngay)
    End Function
    ''' <summary>
    ''' This overload checks by week range; the next one checks by dates. Both pass on the state of
    ''' the tsKiemTraSucChua toggle.
    ''' </summary>
    Private Function isTrungLichPhongHocMessage(ByVal sk As Su_kienModel, ByVal ID_phong As Integer,
                                                ByVal thu As Integer,
                                                ByVal tiet As Integer,
                                                ByVal Tu_tuan As Integer,
                                                ByVal Den_tuan As Integer) As String
        Return mbllThoiKhoaBieu.isPhongHocOK_Message(sk, ID_phong, thu, tiet, Tu_tuan, Den_tuan, tsKiemTraSucChua.Checked)
    End Function
    Private Function isTrungLichPhongHocMessage(ByVal sk As Su_kienModel, ByVal ID_phong As Integer,
                                                ByVal thu As Integer,
                                                ByVal tiet As Integer,
                                                ByVal Tu_ngay As Date,
                                                ByVal Den_ngay As Date) As String
        Return mbllThoiKhoaBieu.isPhongHocOK_Message(sk, ID_phong, thu, tiet, Tu_ngay, Den_ngay, tsKiemTraSucChua.Checked)
    End Function

    ''' <summary>
    ''' Focusing an event copies its keys, room, teacher, weeks and dates into form fields, sets
    ''' both lookups and reloads the room, teacher and main schedules.
    ''' </summary>
    Private Sub crdSuKien_FocusedRowChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles grvSuKien.FocusedRowChanged
        Try
            ' Focus changes are ignored until loader is set, so rows focused while data is still
            ' loading trigger nothing.
            If Not loader Then Exit Sub

            'Nếu chưa chọn sự kiện -> thoát
            If IsNothing(grvSuKien.GetFocusedDataRow) Or "colPhanBo,colLichSu".Split(",").Contains(grvSuKien.FocusedColumn.Name) Then
                selectedRowID = -1 : mID = -1 : mID_lop_tc = -1
                Exit Sub
            End If


            'Mở chức năng đang chọn
            selectedRowID = grvSuKien.GetFocusedDataRow.Item("ID")

            ' The wait form is closed in the Finally block, so it also closes on early errors.
            DevExpress.XtraSplashScreen.SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
            DevExpress.XtraSplashScreen.SplashScreenManager.Default.SetWaitFormDescription("Đang khởi tạo dữ liệu...")

            mID = grvSuKien.GetFocusedDataRow.Item("ID")
            mID_lop_tc = grvSuKien.GetFocusedDataRow.Item("ID_lop_tc")
            ' A non-numeric room value, such as an empty cell, becomes room 0.
            Dim ID_phong As Integer = IIf(IsNumeric(grvSuKien.GetFocusedDataRow.Item("ID_phong")), grvSuKien.GetFocusedDataRow.Item("ID_phong"), 0)
            Dim ID_cb As String = grvSuKien.GetFocusedDataRow.Item("ID_cb").ToString
            ' Missing week bounds fall back to mMinWeek and mMaxWeek, so an event with no weeks
            ' spans the whole range.
            If IsNumeric(grvSuKien.GetFocusedDataRow.Item("Tu_tuan")) Then
                mTu_tuan = grvSuKien.GetFocusedDataRow.Item("Tu_tuan").ToString
            Else
                mTu_tuan = mMinWeek
            End If
            If IsNumeric(grvSuKien.GetFocusedDataRow.Item("Den_tuan")) Then
                mDen_tuan = grvSuKien.GetFocusedDataRow.Item("Den_tuan").ToString
            Else
                mDen_tuan = mMaxWeek
            End If
            ' This tests whether the week column is numeric, not the date column, so the dates are
            ' read only when the weeks exist; otherwise mMinDate and mMaxDate are used.
            If IsNumeric(grvSuKien.GetFocusedDataRow.Item("Tu_tuan")) Then
                mTu_ngay = grvSuKien.GetFocusedDataRow.Item("Tu_ngay").ToString
            Else
                mTu_ngay = mMinDate
            End If
            If IsNumeric(grvSuKien.GetFocusedDataRow.Item("Den_tuan")) Then
                mDen_ngay = grvSuKien.GetFocusedDataRow.Item("Den_ngay").ToString
            Else
                mDen_ngay = mMaxDate
            End If

            ' The change handlers are detached so that filling both lookups in code does not
            ' trigger their reload logic. They are reattached after the schedules are loaded,
            ' even when loading fails.
            RemoveHandler luID_phong.EditValueChanged, AddressOf luID_phong_EditValueChanged
            RemoveHandler luID_cb.EditValueChanged, AddressOf luID_cb_EditValueChanged
            Try
                luID_phong.EditValue = ID_phong
                luID_cb.EditValue = ID_cb
                ' Room and teacher schedules load first with the new lookup values, then LoadLich
                ' rebuilds the timetable.
                LoadLichPhongHoc(0, ID_phong)
                LoadLichGiaoVien(0, ID_cb)

                LoadLich()
            Finally
                AddHandler luID_phong.EditValueChanged, AddressOf luID_phong_EditValueChanged
                AddHandler luID_cb.EditValueChanged, AddressOf luID_cb_EditValueChanged
            End Try

            ' Runs only after all loads succeed.
            PinnedFocusCell()

        Catch ex As Exception
            ' On failure the timetable is cleared and the IDs are reset, so no half-loaded event
            ' stays selected.
            grcTKB.DataSource = Nothing
            selectedRowID = -1 : mID = -1 : mID_lop_tc = -1
            DevExpress.XtraSplashScreen.SplashScreenManager.CloseForm(False)
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
        Finally
            DevExpress.XtraSplashScreen.SplashScreenManager.CloseForm(False)
        End Try
    End Sub
    ''' <summary>
    ''' Colors each visible "_show" column other than Tiet from flag columns on the same row, whose
    ''' names are made by replacing "_show" with a suffix. Later tests overwrite earlier colors, so
    ''' the priority runs: scope (DeepPink), then holiday (LightYellow), then teacher clash from the
    ''' bare column (LightPink), then room (LightSalmon), then period (LightGray). For example, a
    ''' cell flagged for both room and holiday shows LightYellow.
    ''' </summary>
    Private Sub grvTKB_RowCellStyle(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowCellStyleEventArgs) Handles grvTKB.RowCellStyle
        Try
            Dim View As GridView = CType(sender, GridView)
            If e.Column.FieldName <> "Tiet" And e.Column.Visible And e.Column.FieldName.Contains("show") Then
                Dim val1 As Boolean = CBool(View.GetRowCellValue(e.RowHandle, View.Columns(e.Column.FieldName.ToString.Replace("_show", "_checktiet"))))
                If val1 Then
                    e.Appearance.BackColor = System.Drawing.Color.LightGray
                    e.Appearance.BackColor2 = System.Drawing.Color.LightGray
                End If
                Dim val2 As Boolean = CBool(View.GetRowCellValue(e.RowHandle, View.Columns(e.Column.FieldName.ToString.Replace("_show", "_checkphong"))))
                If val2 Then
                    e.Appearance.BackColor = System.Drawing.Color.LightSalmon
                    e.Appearance.BackColor2 = System.Drawing.Color.LightSalmon
                End If
                Dim val3 As Boolean = CBool(View.GetRowCellValue(e.RowHandle, View.Columns(e.Column.FieldName.ToString.Replace("_show", ""))))
                If val3 Then
                    e.Appearance.BackColor = System.Drawing.Color.LightPink
                    e.Appearance.BackColor2 = System.Drawing.Color.LightPink
                End If
                Dim val4 As Boolean = CBool(View.GetRowCellValue(e.RowHandle, View.Columns(e.Column.FieldName.ToString.Replace("_show", "_checkngaynghi"))))
                If val4 Then
                    e.Appearance.BackColor = System.Drawing.Color.LightYellow
                    e.Appearance.BackColor2 = System.Drawing.Color.LightYellow
                End If
                Dim val5 As Boolean = CBool(View.GetRowCellValue(e.RowHandle, View.Columns(e.Column.FieldName.ToString.Replace("_show", "_checkphamvi"))))
                If val5 Then
                    e.Appearance.BackColor = System.Drawing.Color.DeepPink
                    e.Appearance.BackColor2 = System.Drawing.Color.DeepPink
                End If
            End If
        Catch ex As Exception
            ' Any error while styling a cell is shown as a message box.
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
        End Try
    End Sub
#Region "Drag and drop data"
    ''' <summary>
    ''' Shared by all six grids. downHitInfo is cleared first so a press in one grid cannot start a
    ''' drag from an earlier press elsewhere.
    ''' </summary>
    Private Sub grvHinhThuc_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) _
        Handles grvTKB.MouseDown, grvLichBanCua1Phong.MouseDown, grvPhongHoc.MouseDown, grvGiaoVien.MouseDown, grvKeHoachTuan.MouseDown, grvSuKien.MouseDown
        Dim view As GridView = TryCast(sender, GridView)
        downHitInfo = Nothing
        Dim hitInfo As GridHitInfo = view.CalcHitInfo(New Point(e.X, e.Y))
        ' A press with Ctrl, Shift or Alt held never records a drag start.
        If Control.ModifierKeys <> Keys.None Then
            Return
        End If
        ' Only a left click on a row with a non-negative handle is recorded, so clicks on headers
        ' or empty space do not start a drag.
        If e.Button = MouseButtons.Left AndAlso hitInfo.RowHandle >= 0 Then
            downHitInfo = hitInfo
        End If
    End Sub
    ''' <summary>
    ''' Handles every draggable grid except grvTKB, which has its own handler that also manages
    ''' tooltips.
    ''' </summary>
    Private Sub grvHinhThuc_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs) _
        Handles grvLichBanCua1Phong.MouseMove, grvPhongHoc.MouseMove, grvGiaoVien.MouseMove, grvKeHoachTuan.MouseMove, grvSuKien.MouseMove
        Dim view As GridView = TryCast(sender, GridView)
        If e.Button = MouseButtons.Left AndAlso downHitInfo IsNot Nothing Then
            Dim dragSize As Size = SystemInformation.DragSize
            ' Builds a box the size of SystemInformation.DragSize centered on the press point. For
            ' example, a size of 4×4 at (100,50) spans 98–102 by 48–52, and the drag starts once
            ' the pointer leaves it.
            Dim dragRect As New Rectangle(New Point(CInt(downHitInfo.HitPoint.X - dragSize.Width / 2), CInt(downHitInfo.HitPoint.Y - dragSize.Height / 2)), dragSize)

            If Not dragRect.Contains(New Point(e.X, e.Y)) Then
                Dim SelectedRow As DataRow = view.GetDataRow(downHitInfo.RowHandle)
                ' The payload is the row's DataRow object, which is the type grcDanhSach_DragOver
                ' looks for.
                view.GridControl.DoDragDrop(SelectedRow, DragDropEffects.Move)
                ' Clearing downHitInfo means one press starts at most one drag. Marking the event
                ' handled stops the grid from also processing the move.
                downHitInfo = Nothing
                DXMouseEventArgs.GetMouseArgs(e).Handled = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Uses the same drag logic as the handler above, then shows a tooltip for the hovered
    ''' timetable cell.
    ''' </summary>
    Private Sub grvThoiKhoaBieu_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs) Handles grvTKB.MouseMove
        Dim view As GridView = TryCast(sender, GridView)
        If e.Button = MouseButtons.Left AndAlso downHitInfo IsNot Nothing Then
            Dim dragSize As Size = SystemInformation.DragSize
            Dim dragRect As New Rectangle(New Point(CInt(downHitInfo.HitPoint.X - dragSize.Width / 2), CInt(downHitInfo.HitPoint.Y - dragSize.Height / 2)), dragSize)

            If Not dragRect.Contains(New Point(e.X, e.Y)) Then
                Dim SelectedRow As DataRow = view.GetDataRow(downHitInfo.RowHandle)
                view.GridControl.DoDragDrop(SelectedRow, DragDropEffects.Move)
                downHitInfo = Nothing
                DXMouseEventArgs.GetMouseArgs(e).Handled = True
            End If
        End If
        'Hiển thị tooltip
        Try
            Dim hInfo As GridHitInfo = view.CalcHitInfo(New Point(e.X, e.Y))
            If Not IsNothing(hInfo) Then
                If Not IsNothing(hInfo.Column) Then
                    ' The bare column (the name without "_show") holds the teacher-clash flag.
                    ' Flags are tested in this order: teacher, room, period, holiday, scope. The
                    ' first true flag sets the tooltip and exits, so the tooltip can name a
                    ' different clash than the cell color shows.
                    If Not IsNothing(grvTKB.GetRowCellValue(hInfo.RowHandle, hInfo.Column.FieldName.Replace("_show", ""))) Then
                        Dim val As String = grvTKB.GetRowCellValue(hInfo.RowHandle, hInfo.Column.FieldName.Replace("_show", "")).ToString
                        If val.ToLower = "true" Then
                            Dim tip As String = "Trùng lịch giáo viên."
                            tip = tip & vbNewLine & "Giáo viên này đã bận tại thời điểm này."
                            ' The tooltip is replaced only when its text changes, not on every
                            ' mouse move.
                            If tip <> ttTKB.GetToolTip(grcTKB) Then ttTKB.SetToolTip(grcTKB, tip)
                            Exit Sub
                        End If

                        ' Replacing "show" rather than "_show" turns "X_show" into "X_checkphong",
                        ' the same column the cell styling reads.
                        val = grvTKB.GetRowCellValue(hInfo.RowHandle, hInfo.Column.FieldName.Replace("show", "checkphong")).ToString
                        If val.ToString.ToLower = "true" Then
                            Dim tip As String = "Trùng lịch phòng học."
                            tip = tip & vbNewLine & "Phòng học này đã bận tại thời điểm này."
                            If tip <> ttTKB.GetToolTip(grcTKB) Then ttTKB.SetToolTip(grcTKB, tip)
                            Exit Sub
                        End If

                        val = grvTKB.GetRowCellValue(hInfo.RowHandle, hInfo.Column.FieldName.Replace("show", "checktiet")).ToString
                        If val.ToString.ToLower = "true" Then
                            Dim tip As String = "Vượt quá số tiết."
                            tip = tip & vbNewLine & "Hãy xếp vào tiết khác để đảm bảo tất cả các tiết học của môn này trong cùng 1 buổi (sáng,chiều,tối)."
                            If tip <> ttTKB.GetToolTip(grcTKB) Then ttTKB.SetToolTip(grcTKB, tip)
                            Exit Sub
                        End If

                        val = grvTKB.GetRowCellValue(hInfo.RowHandle, hInfo.Column.FieldName.Replace("show", "checkngaynghi")).ToString
                        If val.ToString.ToLower = "true" Then
                            Dim tip As String = "Ngày nghỉ lễ."
                            tip = tip & vbNewLine & "Ngày hôm nay trùng ngày nghỉ toàn trường"
                            If tip <> ttTKB.GetToolTip(grcTKB) Then ttTKB.SetToolTip(grcTKB, tip)
                            Exit Sub
                        End If

                        val = grvTKB.GetRowCellValue(hInfo.RowHandle, hInfo.Column.FieldName.Replace("show", "checkphamvi")).ToString
                        If val.ToString.ToLower = "true" Then
                            Dim tip As String = "Phạm vi."
                            tip = tip & vbNewLine & "Trùng phạm vi"
                            If tip <> ttTKB.GetToolTip(grcTKB) Then ttTKB.SetToolTip(grcTKB, tip)
                            Exit Sub
                        End If


                        ' When no flag is set, the tooltip is cleared so an old clash message does
                        ' not stay.
                        Dim default_tip As String = String.Empty
                        If default_tip <> ttTKB.GetToolTip(grcTKB) Then ttTKB.SetToolTip(grcTKB, default_tip)
                    End If
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Shared by all six grid controls. A DataRow payload shows the Move cursor, and any other data
    ''' shows no-drop.
    ''' </summary>
    Private Sub grcDanhSach_DragOver(ByVal sender As Object, ByVal e As DragEventArgs) _
        Handles grcTKB.DragOver, grcLichBanCua1Phong.DragOver, grcPhongHoc.DragOver, grcGiaoVien.DragOver, grcKeHoachTuan.DragOver, grcSuKien.DragOver
        If (e.Data.GetDataPresent(GetType(DataRow))) Then
            e.Effect = DragDropEffects.Move
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub
#End Region
End Class
