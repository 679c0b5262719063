' Checks a candidate timetable placement for clashes with other events in mListSuKien (same class
' at the same position, same room, or a school-wide holiday), and wraps business-layer checks that
' return message text instead of a flag. Focusing a row in grvSuKien copies its IDs, weeks and
' dates into form fields such as mTu_ngay and mDen_ngay, which the scope message check reads
' later, and reloads the room, teacher and main schedule views. grvTKB cells are coloured from
' hidden sibling columns of each display column. Shared mouse-down, mouse-move and drag-over
' handlers let rows be dragged as DataRow objects between the grids, with downHitInfo carrying the
' pressed row from the first handler to the second.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraPrinting
Partial Public Class lorlaVia_XemVaXepThoiKhoaBieuTheoLopPhamVi
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True when another event in mListSuKien at the same day and period shares a class ID
    ''' with sk at the same list position and passes the date filter below. The check is skipped
    ''' entirely while chkCheckDieuKienPhamVi is unticked.
    ''' </summary>
    Private Function isTrungPhamVi(ByVal sk As ESS.Bussines.Su_kienModel, ByVal thu As Integer, ByVal tiet As Integer, ByVal Tu_ngay As DateTime, ByVal Den_ngay As DateTime) As Boolean
        If Not chkCheckDieuKienPhamVi.Checked Then Return False
        ' An event without classes has nothing to compare, so it never clashes here.
        If sk.ID_lops.Count = 0 Then Return False
        ' Classes are compared index by index: sk's k-th class is matched only against each other
        ' event's k-th class, not against every class that event has.
        For k = 0 To sk.ID_lops.Count - 1
            ' The Count > k test sits before AndAlso so p.ID_lops(k) is never read past the end of
            ' a shorter list. Taken together, the three date tests inside Not hold exactly when
            ' the two closed ranges share a day. For example, with p on days 10–20 and a candidate
            ' on 15–25, the candidate start falls inside p. So Not keeps only events whose range
            ' shares no day, and p.ID <> sk.ID keeps the event from matching itself.
            Dim tmp = (From p In mListSuKien
                       Where p.ID_lops.Count > k AndAlso p.ID_lops(k) = sk.ID_lops(k) And p.Thu = thu And p.Tiet = tiet _
                       And Not ((Den_ngay >= p.Tu_ngay And Den_ngay <= p.Den_ngay) Or (Tu_ngay >= p.Tu_ngay And Tu_ngay <= p.Den_ngay) Or
                                (p.Den_ngay >= Tu_ngay And p.Den_ngay <= Den_ngay)) And p.ID <> sk.ID
                       Select p).ToList
            If tmp.Count > 0 Then
                Return True
            End If
        Next
        Return False
    End Function
    ''' <summary>
    ''' Room clash for a date range. It uses the same day, period and Not-wrapped date filter as
    ''' isTrungPhamVi, but compares ID_phong instead of class lists.
    ''' </summary>
    Private Function isTrungLichPhongHoc(ByVal sk As ESS.Bussines.Su_kienModel, ByVal thu As Integer, ByVal tiet As Integer, ByVal TuNgay As Date, ByVal DenNgay As Date) As Boolean
        ' Room 0 means no room has been assigned, so there is nothing to clash with.
        If sk.ID_phong = 0 Then Return False
        Dim tmp = (From p In mListSuKien
               Where p.ID_phong = sk.ID_phong And p.Thu = thu And p.Tiet = tiet _
                   And Not ((DenNgay >= p.Tu_ngay And DenNgay <= p.Den_ngay) Or (TuNgay >= p.Tu_ngay And TuNgay <= p.Den_ngay) Or
                            (p.Den_ngay >= TuNgay And p.Den_ngay <= DenNgay)) And p.ID <> sk.ID
               Select p).ToList
        If tmp.Count > 0 Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Week-based overload: the year and week bounds are first turned into dates through
    ''' mdtKeHoachTuan, then the same room filter is applied.
    ''' </summary>
    Private Function isTrungLichPhongHoc(ByVal sk As ESS.Bussines.Su_kienModel, ByVal thu As Integer, ByVal tiet As Integer, ByVal Tu_nam As Integer, ByVal Den_nam As Integer, ByVal Tu_tuan As Integer, ByVal Den_tuan As Integer) As Boolean
        If sk.ID_phong = 0 Then Return False
        ' The start date comes from the Tu_ngay of the row for the starting week, and the end date
        ' from the Den_ngay of the row for the ending week.
        Dim sqlWhere As String = "Nam = " & Tu_nam & " AND " & "Tuan_thu" & " = " & Tu_tuan
        Dim Tu_ngay As Date
        Dim dr() As DataRow = mdtKeHoachTuan.Select(sqlWhere)
        If dr.Length > 0 Then
            ' The stored value is turned into text and parsed back, so the parse follows the
            ' current culture's date format.
            Tu_ngay = CDate(dr(0)("Tu_ngay").ToString)
        Else
            ' If either week has no row in the weekly plan, the range cannot be resolved, and this
            ' is reported as no clash.
            Return False
        End If
        sqlWhere = "Nam = " & Den_nam & " AND " & "Tuan_thu" & " = " & Den_tuan
        Dim Den_ngay As Date
        dr = mdtKeHoachTuan.Select(sqlWhere)
        If dr.Length > 0 Then
            Den_ngay = CDate(dr(0)("Den_ngay").ToString)
        Else
            Return False
        End If

        Dim tmp = (From p In mListSuKien
               Where p.ID_phong = sk.ID_phong And p.Thu = thu And p.Tiet = tiet _
                   And Not ((Den_ngay >= p.Tu_ngay And Den_ngay <= p.Den_ngay) Or (Tu_ngay >= p.Tu_ngay And Tu_ngay <= p.Den_ngay) Or
                            (p.Den_ngay >= Tu_ngay And p.Den_ngay <= Den_ngay)) And p.ID <> sk.ID
               Select p).ToList
        If tmp.Count > 0 Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' True when NgayFocus falls inside any holiday row's Tu_ngay–Den_ngay range. A null or empty
    ''' holiday table counts as no holiday.
    ''' </summary>
    Private Function isTrungNgayNghi(ByVal NgayFocus As DateTime) As Boolean
        If IsNothing(mdtLichBanNgayNghi) Then Return False
        If mdtLichBanNgayNghi.Rows.Count = 0 Then Return False
        ' Dates are written as #yyyy/MM/dd# literals, which DataTable.Select reads regardless of
        ' the UI culture.
        Dim dr() = mdtLichBanNgayNghi.Select("Tu_ngay <= #" + NgayFocus.ToString("yyyy/MM/dd") + "# And Den_ngay >= #" + NgayFocus.ToString("yyyy/MM/dd") + "#")
        If dr.Length > 0 Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Weekday and week variant: a holiday row matches when its Thus text contains the day number
    ''' and its week range overlaps sk's.
    ''' </summary>
    Private Function isTrungNgayNghi(ByVal sk As ESS.Bussines.Su_kienModel, ByVal Thu As Integer) As Boolean
        If IsNothing(mdtLichBanNgayNghi) Then Return False
        If mdtLichBanNgayNghi.Rows.Count = 0 Then Return False
        ' LIKE '%n%' is a substring test on the Thus text. The week test is the usual interval
        ' overlap: holiday weeks 5–6 against event weeks 6–10 gives 5 <= 10 and 6 >= 6, so it
        ' matches.
        Dim dr() = mdtLichBanNgayNghi.Select("(Thus Like '%" + Thu.ToString + "%') AND (Tu_tuan <= " + sk.Den_tuan.ToString + " And Den_tuan >= " + sk.Tu_tuan.ToString + ")")
        If dr.Length > 0 Then
            Return True
        Else
            Return False
        End If
    End Function
#Region "Message "
    Private Function isTrungLichGiaoVienMessage(ByVal sk As ESS.Bussines.Su_kienModel, ByVal ID_cb As String, ByVal thu As Integer, ByVal tiet As Integer, ByVal Tu_ngay As DateTime, ByVal Den_ngay As DateTime) As String
        Dim msg As String = mbllThoiKhoaBieu.isGiaoVienOK_Message(sk, ID_cb, thu, tiet, Tu_ngay, Den_ngay)
        Return (msg)
    End Function
    Private Function isKiemTraCoSoGiaoVienMessage(ByVal sk As ESS.Bussines.Su_kienModel, ByVal ID_cb As String, ByVal thu As Integer, ByVal tiet As Integer, ByVal Tu_ngay As DateTime, ByVal Den_ngay As DateTime) As String
        Dim msg As String = mbllThoiKhoaBieu.isGiaoVienCoSoOK_Message(sk, ID_cb, thu, tiet, Tu_ngay, Den_ngay)
        Return (msg)

    End Function
    ''' <summary>
    ''' The date range is not passed in. It comes from mTu_ngay and mDen_ngay, as last set by
    ''' crdSuKien_FocusedRowChanged.
    ''' </summary>
    Private Function isTrungLichPhamViMessage(ByVal sk As ESS.Bussines.Su_kienModel, ByVal thu As Integer, ByVal tiet As Integer) As String
        Dim msg As String = mbllThoiKhoaBieu.isPhamViOK_Message(sk, thu, tiet, mTu_ngay, mDen_ngay)
        Return (msg)
    End Function
    Private Function isTrungLichPhongHocMessage(ByVal sk As ESS.Bussines.Su_kienModel, ByVal ID_phong As Integer, ByVal thu As Integer, ByVal tiet As Integer, ByVal Tu_tuan As Integer, ByVal Den_tuan As Integer) As String
        Dim msg As String = mbllThoiKhoaBieu.isPhongHocOK_Message(sk, ID_phong, thu, tiet, Tu_tuan, Den_tuan, False)
        Return (msg)
    End Function
    Private Function isTrungLichPhongHocMessage(ByVal sk As ESS.Bussines.Su_kienModel, ByVal ID_phong As Integer, ByVal thu As Integer, ByVal tiet As Integer, ByVal Tu_ngay As DateTime, ByVal Den_ngay As DateTime) As String
        Dim msg As String = mbllThoiKhoaBieu.isPhongHocOK_Message(sk, ID_phong, thu, tiet, Tu_ngay, Den_ngay, False)
        Return (msg)
    End Function
    ''' <summary>
    ''' Same holiday query as isTrungNgayNghi(NgayFocus), but it returns a user-facing text. An
    ''' empty string means no clash.
    ''' </summary>
    Private Function isTrungLichNgayNghiMessage(ByVal NgayFocus As DateTime) As String
        If IsNothing(mdtLichBanNgayNghi) Then Return String.Empty
        If mdtLichBanNgayNghi.Rows.Count = 0 Then Return String.Empty
        Dim dr() = mdtLichBanNgayNghi.Select("Tu_ngay <= #" + NgayFocus.ToString("yyyy/MM/dd") + "# And Den_ngay >= #" + NgayFocus.ToString("yyyy/MM/dd") + "#")
        If dr.Length > 0 Then
            Return String.Format("Lịch ngày ({0}) trùng với lịch nghỉ toàn trường", NgayFocus.ToString("dd/MM/yyyy"))
        Else
            Return String.Empty
        End If
    End Function
#End Region
    ''' <summary>
    ''' Runs only while loader is True. It copies the focused event's IDs, weeks and dates into form
    ''' fields, then refreshes the room, teacher and main schedule views on a wait form.
    ''' </summary>
    Private Sub crdSuKien_FocusedRowChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles grvSuKien.FocusedRowChanged
        Try
            If loader Then
                ' With no data row, or with focus on the colPhanBo or colLichSu column, the
                ' selection fields are reset to -1 and nothing is loaded. The Finally block still
                ' runs CloseForm.
                If IsNothing(grvSuKien.GetFocusedDataRow) Or {"colPhanBo", "colLichSu"}.Contains(grvSuKien.FocusedColumn.Name) Then
                    selectedRowID = -1
                    mID = -1
                    mID_lop_tc = -1
                    Return
                End If
                selectedRowID = grvSuKien.GetFocusedDataRow("ID")
                DevExpress.XtraSplashScreen.SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
                DevExpress.XtraSplashScreen.SplashScreenManager.Default.SetWaitFormDescription("Đang khởi tạo dữ liệu...")
                mID = grvSuKien.GetFocusedDataRow("ID")
                mID_lop_tc = grvSuKien.GetFocusedDataRow("ID_lop_tc")
                ' A missing or non-numeric room becomes 0, which the room checks treat as no room.
                Dim _ID_phong As Integer = IIf(IsNumeric(grvSuKien.GetFocusedDataRow("ID_phong")), grvSuKien.GetFocusedDataRow("ID_phong"), 0)
                Dim _ID_cb As String = grvSuKien.GetFocusedDataRow("ID_cb").ToString
                ' Missing week bounds fall back to mMinWeek and mMaxWeek, so the event is treated
                ' as spanning the whole range.
                If IsNumeric(grvSuKien.GetFocusedDataRow("Tu_tuan")) Then
                    mTu_tuan = grvSuKien.GetFocusedDataRow("Tu_tuan").ToString
                Else
                    mTu_tuan = mMinWeek
                End If
                If IsNumeric(grvSuKien.GetFocusedDataRow("Den_tuan")) Then
                    mDen_tuan = grvSuKien.GetFocusedDataRow("Den_tuan").ToString
                Else
                    mDen_tuan = mMaxWeek
                End If
                ' Each date is taken from the row only when the matching week column is numeric.
                ' Otherwise it falls back to mMinDate or mMaxDate.
                If IsNumeric(grvSuKien.GetFocusedDataRow("Tu_tuan")) Then
                    mTu_ngay = grvSuKien.GetFocusedDataRow("Tu_ngay").ToString
                Else
                    mTu_ngay = mMinDate
                End If
                If IsNumeric(grvSuKien.GetFocusedDataRow("Den_tuan")) Then
                    mDen_ngay = grvSuKien.GetFocusedDataRow("Den_ngay").ToString
                Else
                    mDen_ngay = mMaxDate
                End If
                ' The editors' change handlers are detached so that setting their values here does
                ' not trigger their own reloads. The Finally block reattaches them even if loading
                ' throws.
                RemoveHandler luID_phong.EditValueChanged, AddressOf luID_phong_EditValueChanged
                RemoveHandler luID_cb.EditValueChanged, AddressOf luID_cb_EditValueChanged
                Try
                    luID_phong.EditValue = _ID_phong
                    luID_cb.EditValue = _ID_cb
                    LoadLichPhongHoc(0, _ID_phong)
                    LoadLichGiaoVien(0, _ID_cb)
                    LoadLich()
                Finally
                    AddHandler luID_phong.EditValueChanged, AddressOf luID_phong_EditValueChanged
                    AddHandler luID_cb.EditValueChanged, AddressOf luID_cb_EditValueChanged
                End Try

            End If

        Catch ex As Exception
            ' Any failure while loading leaves the main schedule grid empty instead of showing
            ' data from the previous event.
            grcTKB.DataSource = Nothing
        Finally
            DevExpress.XtraSplashScreen.SplashScreenManager.CloseForm(False)
        End Try
    End Sub
    ''' <summary>
    ''' Colours grvTKB display columns (names containing _show) from two sibling columns. The name
    ''' is built by replacing the suffix, so X_show reads X_maucahoc and X_mausukien.
    ''' </summary>
    Private Sub grvTKB_RowCellStyle(sender As Object, e As RowCellStyleEventArgs) Handles grvTKB.RowCellStyle
        Try
            Dim view As GridView = CType(sender, GridView)
            If (e.Column.Visible And (e.Column.FieldName.Contains("_show") Or e.Column.FieldName.Contains("_showthongtin"))) Then
                Dim valMauKhongDay As Object
                Dim valMauSuKien As Object
                valMauKhongDay = New Object
                valMauSuKien = New Object
                If e.Column.FieldName.EndsWith("_show") Then
                    valMauKhongDay = view.GetRowCellValue(e.RowHandle, view.Columns.Item(e.Column.FieldName.ToString.Replace("_show", "_maucahoc")))
                    valMauSuKien = view.GetRowCellValue(e.RowHandle, view.Columns.Item(e.Column.FieldName.ToString.Replace("_show", "_mausukien")))
                ElseIf e.Column.FieldName.EndsWith("_showthongtin") Then
                    valMauKhongDay = view.GetRowCellValue(e.RowHandle, view.Columns.Item(e.Column.FieldName.ToString.Replace("_showthongtin", "_maucahoc")))
                    valMauSuKien = view.GetRowCellValue(e.RowHandle, view.Columns.Item(e.Column.FieldName.ToString.Replace("_showthongtin", "_mausukien")))
                End If

                ' A value of "x" in the _maucahoc column paints the cell light gray. A DBNull
                ' value turns into an empty string and leaves the default colour.
                If Not IsNothing(valMauKhongDay) Then
                    If Not String.IsNullOrEmpty(valMauKhongDay.ToString()) Then
                        If valMauKhongDay.ToString() = "x" Then
                            e.Appearance.BackColor = Color.LightGray
                            e.Appearance.BackColor2 = Color.LightGray
                        End If
                    End If
                End If

                ' A non-empty _mausukien value is read as a hex colour after "#" is added. It is
                ' applied after the gray, so the event colour wins when both are set.
                If Not IsNothing(valMauSuKien) Then
                    If Not String.IsNullOrEmpty(valMauSuKien.ToString()) Then
                        e.Appearance.BackColor = System.Drawing.ColorTranslator.FromHtml("#" + valMauSuKien.ToString())
                        e.Appearance.BackColor2 = System.Drawing.ColorTranslator.FromHtml("#" + valMauSuKien.ToString())
                    End If
                End If
            End If
        Catch ex As Exception
            ' A bad colour value or a missing sibling column ends up here and is shown to the user
            ' as a message.
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

#Region "drap drop"

    ''' <summary>
    ''' Shared by six grids. It remembers the hit row only for a plain left press on a data row.
    ''' Negative row handles, such as group rows, are ignored.
    ''' </summary>
    Private Sub grvHinhThuc_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles grvSuKien.MouseDown, grvGiaoVien.MouseDown, grvKeHoachTuan.MouseDown, grvTKB.MouseDown, grvPhongHoc.MouseDown, grvLichBanCua1Phong.MouseDown
        Dim View As GridView = TryCast(sender, GridView)
        ' Cleared first so that a press that does not qualify cannot reuse a row from an earlier
        ' press.
        downHitInfo = Nothing
        Dim hitInfo As GridHitInfo = View.CalcHitInfo(New Point(e.X, e.Y))
        ' Any held modifier key cancels drag tracking, which leaves those clicks to the grid's own
        ' selection handling.
        If Control.ModifierKeys <> Keys.None Then
            Return
        End If
        If e.Button = MouseButtons.Left AndAlso hitInfo.RowHandle >= 0 Then
            downHitInfo = hitInfo
        End If
    End Sub
    ''' <summary>
    ''' A drag starts once the pointer leaves a box of SystemInformation.DragSize centred on the
    ''' press point. With a 4×4 size and a press at (100,50), the box covers x 98–101, so moving to
    ''' x=102 starts the drag.
    ''' </summary>
    Private Sub grvHinhThuc_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs) Handles grvSuKien.MouseMove, grvGiaoVien.MouseMove, grvKeHoachTuan.MouseMove, grvTKB.MouseMove, grvPhongHoc.MouseMove, grvLichBanCua1Phong.MouseMove
        Dim View As GridView = TryCast(sender, GridView)
        If e.Button = MouseButtons.Left AndAlso downHitInfo IsNot Nothing Then
            Dim dragSize As Size = SystemInformation.DragSize
            Dim dragRect As New Rectangle(New Point(CInt(downHitInfo.HitPoint.X - dragSize.Width / 2), CInt(downHitInfo.HitPoint.Y - dragSize.Height / 2)), dragSize)

            If Not dragRect.Contains(New Point(e.X, e.Y)) Then
                Dim dr As DataRow = View.GetDataRow(downHitInfo.RowHandle)
                ' The pressed row's DataRow is the drag payload. downHitInfo is cleared so that
                ' one press starts at most one drag, and Handled stops the grid from also
                ' processing this move.
                View.GridControl.DoDragDrop(dr, DragDropEffects.Move)
                downHitInfo = Nothing
                DevExpress.Utils.DXMouseEventArgs.GetMouseArgs(e).Handled = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Every grid wired here accepts only a DataRow payload as a move. Anything else shows the
    ''' no-drop effect.
    ''' </summary>
    Private Sub grcDanhSach_DragOver(ByVal sender As Object, ByVal e As DragEventArgs) Handles grcSuKien.DragOver, grcTKB.DragOver, grcGiaoVien.DragOver, grcKeHoachTuan.DragOver, grcPhongHoc.DragOver, grcLichBanCua1Phong.DragOver
        If e.Data.GetDataPresent(GetType(DataRow)) Then
            e.Effect = DragDropEffects.Move
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub
#End Region

End Class
