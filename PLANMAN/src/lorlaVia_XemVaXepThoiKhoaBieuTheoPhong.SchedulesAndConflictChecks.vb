' Partial code of a Windows Forms form that shows the timetable by room and checks whether an
' event can be placed in a given day (thu) and period (tiet). The grid-format methods rebuild the
' column layouts of the room timetable and the teacher-schedule grids from form state: mID_phongs,
' mdtPhongHoc and the week plan mkhTuan. The isTrung* functions look for overlaps in the in-memory
' event list mListSuKien, the week table mdtKeHoachTuan and the day-off table, and the *Message
' functions forward to mbllThoiKhoaBieu. When the focused event changes, the handler sets mID, the
' week range and the date range, then reloads the teacher schedule and the timetable that read
' those fields.
Partial Public Class lorlaVia_XemVaXepThoiKhoaBieuTheoPhong
    Inherits System.Windows.Forms.Form

#Region " Format gridview "
    ''' <summary>
    ''' Rebuilds grvTKB as a banded layout: a left-fixed time band (day, session, period, each with
    ''' a hidden ID column), then one group of columns per selected room. Any exception is
    ''' swallowed, so a failure leaves the grid partly built.
    ''' </summary>
    Private Sub FormatAdvancedGirdviewTKB()
        Try
            Dim mSelectedRow = grvTKB.FocusedRowHandle
            ' Both bands and columns are cleared so that repeated calls rebuild from scratch
            ' instead of stacking duplicate bands and room columns.
            grvTKB.Bands.Clear()
            grvTKB.Columns.Clear()
            grvTKB.ColumnPanelRowHeight = 40
            Dim gBand As DevExpress.XtraGrid.Views.BandedGrid.GridBand

            ' The time band is pinned left at a fixed width of 120, and its visible columns are 50
            ' + 40 + 30 = 120 wide.
            gBand = CreatGridBand("Thời gian", 1, Nothing)
            gBand.Fixed = DevExpress.XtraGrid.Columns.FixedStyle.Left
            gBand.OptionsBand.FixedWidth = True
            gBand.VisibleIndex = 0
            gBand.Width = 120
            grvTKB.Bands.Add(gBand)
            ' Each visible text column is paired with a hidden ID column, so rows can be matched
            ' by ID while the user sees the name.
            Dim Col_Thu = CreateGridColumn("Thứ", "Thu", grvTKB, gBand, DevExpress.Utils.HorzAlignment.Center, True)
            Dim Col_ID_Thu = CreateGridColumn("ThuID", "ThuID", grvTKB, gBand, DevExpress.Utils.HorzAlignment.Center, False)
            Dim Col_Ca = CreateGridColumn("Ca", "Ten_ca", grvTKB, gBand, DevExpress.Utils.HorzAlignment.Center, True)
            Dim Col_ID_Ca = CreateGridColumn("CaID", "Ca", grvTKB, gBand, DevExpress.Utils.HorzAlignment.Center, False)
            Dim Col_Tiet = CreateGridColumn("Tiết", "Tiet", grvTKB, gBand, DevExpress.Utils.HorzAlignment.Center, True)
            Dim Col_Id_Tiet = CreateGridColumn("TietID", "TietID", grvTKB, gBand, DevExpress.Utils.HorzAlignment.Center, False)
            Col_Thu.OptionsColumn.FixedWidth = True
            Col_Ca.OptionsColumn.FixedWidth = True
            Col_Tiet.OptionsColumn.FixedWidth = True
            ' Merging on Tiet lets adjacent cells with equal period values display as one cell.
            Col_Tiet.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.True
            Col_Thu.Width = 50
            Col_Ca.Width = 40
            Col_Tiet.Width = 30

            '- Thiết lập danh sách phòng và thiết lập số cột
            gBand = CreatGridBand("Danh sách phòng", 1, Nothing)
            grvTKB.Bands.Add(gBand)
            ' The room band is still added before this check, so with no rooms it stays as an
            ' empty band whose caption tells the user to choose one.
            If IsNothing(mID_phongs) OrElse mID_phongs.ToString = "-1" Then
                gBand.Caption = "Bạn chưa chọn phòng"
                Exit Sub
            End If

            ' mID_phongs is a comma-separated ID list, and "-1" entries inside it are skipped in
            ' the loop.
            Dim arrPhong As List(Of String) = mID_phongs.Split(","c).ToList
            For Each item In arrPhong
                If item <> "-1" Then
                    ' The ID is concatenated unquoted into the filter. An ID with no matching row
                    ' in mdtPhongHoc gets no columns.
                    Dim drPhong = mdtPhongHoc.Select("ID_phong = " & item)
                    If drPhong.Length > 0 Then
                        ' Each room gets six columns that share the caption "room (capacity SV)"
                        ' and have field names built from the ID. For room 12 these are
                        ' Phong_12_show, Phong_12_hide, Phong_12_checktiet,
                        ' Phong_12_checkngaynghi, Phong_12_checkphamvi and Phong_12_ids. Only
                        ' _show is visible.
                        Dim col_show = CreateGridColumn(String.Format("{0} ({1} SV)", drPhong(0)("So_phong").ToString(), drPhong(0)("Suc_chua").ToString()), String.Format("Phong_{0}_show", item), grvTKB, gBand, DevExpress.Utils.HorzAlignment.Center, True)
                        Dim col_hide = CreateGridColumn(String.Format("{0} ({1} SV)", drPhong(0)("So_phong").ToString(), drPhong(0)("Suc_chua").ToString()), String.Format("Phong_{0}_hide", item), grvTKB, gBand, DevExpress.Utils.HorzAlignment.Center, False)
                        Dim col_checktiet = CreateGridColumn(String.Format("{0} ({1} SV)", drPhong(0)("So_phong").ToString(), drPhong(0)("Suc_chua").ToString()), String.Format("Phong_{0}_checktiet", item), grvTKB, gBand, DevExpress.Utils.HorzAlignment.Center, False)
                        Dim col_checkngaynghi = CreateGridColumn(String.Format("{0} ({1} SV)", drPhong(0)("So_phong").ToString(), drPhong(0)("Suc_chua").ToString()), String.Format("Phong_{0}_checkngaynghi", item), grvTKB, gBand, DevExpress.Utils.HorzAlignment.Center, False)
                        Dim col_isPhamViOk = CreateGridColumn(String.Format("{0} ({1} SV)", drPhong(0)("So_phong").ToString(), drPhong(0)("Suc_chua").ToString()), String.Format("Phong_{0}_checkphamvi", item), grvTKB, gBand, DevExpress.Utils.HorzAlignment.Center, False)
                        Dim col_ID = CreateGridColumn(String.Format("{0} ({1} SV)", drPhong(0)("So_phong").ToString(), drPhong(0)("Suc_chua").ToString()), String.Format("Phong_{0}_ids", item), grvTKB, gBand, DevExpress.Utils.HorzAlignment.Center, False)
                        ' Only the visible column gets the memo editor, so its cell text can span
                        ' several lines.
                        col_show.ColumnEdit = MemoSuKien
                    End If
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Fills one of two teacher-schedule grids, depending on which page of TabPaneGiaoVien is
    ''' selected. Exceptions are swallowed, so the grid may be left cleared or stale.
    ''' </summary>
    Private Sub LoadLichGiaoVien(Tuan_thu As Integer, ID_cb As String)
        Try
            ' The page name is compared case-insensitively.
            If TabPaneGiaoVien.SelectedPage.Name.ToString().ToLower() = "tabLichMotGiaoVien".ToLower() Then

                ' The data source is detached first, so the column rebuild in
                ' formatGridViewGiaoVien runs against the newly bound table.
                grcLichMotGiaoVien.DataSource = Nothing

                Dim dtLich = mbllThoiKhoaBieu.LichBanTheoGiaoVienFullGiaiDoan(ID_cb, mkhTuan)
                grcLichMotGiaoVien.DataSource = dtLich
                grcLichMotGiaoVien.RefreshDataSource()
                formatGridViewGiaoVien()
                Dim giaovien As ESS.Objects.ESSGiaoVien = mbllThoiKhoaBieu.bllGiaoVien.TimGiaoVien(ID_cb)
                ' When no teacher is found for ID_cb, the caption falls back to a fixed text
                ' instead of name and code.
                If IsNothing(giaovien) Then
                    grvLichMotGiaoVien.ViewCaption = "GV: SỰ KIỆN CHƯA KÉO"
                Else
                    grvLichMotGiaoVien.ViewCaption = "GV: " & giaovien.Ho_ten.ToUpper & " - " & giaovien.Ma_cb
                End If
            Else
                ' ID_bm stays -1 (no department filter) unless the filter toggle is on. A
                ' department value of 0 or a non-numeric value also becomes -1. For example, ID_bm
                ' 0 gives -1 and ID_bm 7 gives 7.
                Dim ID_bm As Integer = -1
                If tsLocGiaoVienBoMon.Checked Then
                    ' This reads the focused event row, so it needs a row to be focused in
                    ' grvSuKien.
                    Dim ID_Mon As Integer = grvSuKien.GetFocusedDataRow()("ID_mon")
                    Dim drMon = mdtMon.Select("ID_mon='" & ID_Mon & "'")
                    If drMon.Length > 0 Then
                        ID_bm = If(IsNumeric(drMon(0)("ID_bm")), If(CInt(drMon(0)("ID_bm")) = 0, -1, CInt(drMon(0)("ID_bm"))), -1)
                    End If
                End If
                ' The busy-schedule query uses the form range mTu_ngay..mDen_ngay, so the
                ' focused-row handler must set that range before calling this method.
                mdtLichBanGiaoVien = mbllThoiKhoaBieu.LichBanGiaoVienFullGiaiDoan(mTu_ngay, mDen_ngay, ID_cb, ID_bm, mdtTiets.DefaultView.ToTable(), True)
                mdtLichBanGiaoVien.TableName = "dtGiaoVien"
                grcGiaoVien.DataSource = mdtLichBanGiaoVien
                grvGiaoVien.ViewCaption = "LỊCH GIÁO VIÊN TỪ " & mTu_ngay.ToString("dd/MM/yyyy") & " - " & mDen_ngay.ToString("dd/MM/yyyy")
                grvGiaoVien.BestFitColumns()
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Builds the columns of the single-teacher grid: hidden ID_cb and Cap_tiet, visible Thu and
    ''' Tiet, then one visible column per planned week.
    ''' </summary>
    Private Sub formatGridViewGiaoVien()
        grvLichMotGiaoVien.Columns.Clear()

        grvLichMotGiaoVien.OptionsView.AllowCellMerge = True

        Dim col_ID As New DevExpress.XtraGrid.Columns.GridColumn
        col_ID.Caption = "ID"
        col_ID.FieldName = "ID_cb"
        grvLichMotGiaoVien.Columns.Add(col_ID)
        col_ID.Visible = False
        col_ID.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.True

        Dim col_thu As New DevExpress.XtraGrid.Columns.GridColumn
        col_thu.Caption = "Thứ"
        col_thu.FieldName = "Thu"
        grvLichMotGiaoVien.Columns.Add(col_thu)
        col_thu.VisibleIndex = 0
        ' Thu is kept unmerged while the other columns allow merging.
        col_thu.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.False

        Dim col_cap As New DevExpress.XtraGrid.Columns.GridColumn
        col_cap.Caption = "Cặp tiết"
        col_cap.FieldName = "Cap_tiet"
        grvLichMotGiaoVien.Columns.Add(col_cap)
        col_cap.Visible = False
        col_cap.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.True

        Dim col_tiet As New DevExpress.XtraGrid.Columns.GridColumn
        col_tiet.Caption = "Tiết"
        col_tiet.FieldName = "Tiet"
        grvLichMotGiaoVien.Columns.Add(col_tiet)
        col_tiet.VisibleIndex = 1
        col_tiet.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.True

        Dim index As Integer = 1
        ' Week columns start at visible index 2, after Thu (0) and Tiet (1). With 3 weeks in
        ' mkhTuan they get indices 2, 3 and 4, are captioned with Tuan_thu, and bind to field "."
        ' followed by ID_kh_tuan.
        For i As Integer = 0 To mkhTuan.Count - 1
            index += 1
            Dim column As New DevExpress.XtraGrid.Columns.GridColumn
            column.Caption = mkhTuan.KeHoachTuan(i).Tuan_thu
            column.FieldName = "." & mkhTuan.KeHoachTuan(i).ID_kh_tuan
            grvLichMotGiaoVien.Columns.Add(column)
            column.VisibleIndex = index
            column.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.True
        Next

        grvLichMotGiaoVien.OptionsView.RowAutoHeight = False
        ' Auto row height is turned off and rows are set to 10 pixels high.
        grvLichMotGiaoVien.RowHeight = 10
        grcLichMotGiaoVien.Refresh()
    End Sub

#End Region

    ''' <summary>
    ''' Returns True when an event of sk.So_tiet periods, starting at tiet, would run past the last
    ''' period of its session. For example, with mTietCuoiSang = 5, tiet 4 and So_tiet 3, 4 + 3 - 1
    ''' = 6 &gt; 5 gives True. Starts after mTietCuoiChieu always give False, and thu is not used.
    ''' </summary>
    Private Function isNotTietOK(sk As ESS.Bussines.Su_kienModel, thu As Integer, tiet As Integer) As Boolean
        ' Events longer than 6 periods skip the session check and are always accepted.
        If sk.So_tiet > 6 Then Return False

        If tiet <= mTietCuoiSang Then
            If tiet + sk.So_tiet - 1 > mTietCuoiSang Then Return True
        End If

        If tiet > mTietCuoiSang And tiet <= mTietCuoiChieu Then
            ' When the evening is shown, a start on the last afternoon period is accepted even if
            ' the event spills over.
            If tiet = mTietCuoiChieu And tgHienThiCaToi.Checked Then Return False
            If tiet + sk.So_tiet - 1 > mTietCuoiChieu Then Return True
        End If

        Return False
    End Function

    ''' <summary>
    ''' Returns True when the business layer rejects either the teacher or the room for the slot.
    ''' The teacher check runs first.
    ''' </summary>
    Private Function isTrungLich(sk As ESS.Bussines.Su_kienModel, thu As Integer, tiet As Integer) As Boolean
        ' A target slot inside the event's own current placement is never a clash, so moving an
        ' event onto itself is allowed.
        If thu = sk.Thu Then
            If tiet >= sk.Tiet And tiet <= (sk.Tiet + sk.So_tiet - 1) Then
                Return False
            End If
        End If

        If Not mbllThoiKhoaBieu.isGiaoVienOK(sk, sk.ID_cb, thu, tiet) Then
            Return True
        ElseIf Not mbllThoiKhoaBieu.isPhongHocOK(sk, sk.ID_phong, thu, tiet, False) Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Finds the first week in mkhTuan matching both year and week number. With no match, it
    ''' returns Nothing, which becomes the default Date.
    ''' </summary>
    Private Function GetTuNgay(Nam As Integer, Tuan_thu As Integer) As Date
        For i As Integer = 0 To mkhTuan.Count - 1
            If mkhTuan.KeHoachTuan(i).Tuan_thu = Tuan_thu And mkhTuan.KeHoachTuan(i).Nam = Nam Then
                Return mkhTuan.KeHoachTuan(i).Tu_ngay
            End If
        Next
        Return Nothing
    End Function

    Private Function GetDenNgay(Nam As Integer, Tuan_thu As Integer) As Date
        For i As Integer = 0 To mkhTuan.Count - 1
            If mkhTuan.KeHoachTuan(i).Tuan_thu = Tuan_thu And mkhTuan.KeHoachTuan(i).Nam = Nam Then
                Return mkhTuan.KeHoachTuan(i).Den_ngay
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Returns True when another event shares the teacher and overlaps both the date range of weeks
    ''' Tu_tuan/Tu_nam..Den_tuan/Den_nam and the (thu, tiet) slot.
    ''' </summary>
    Private Function isTrungLichGiaoVien(sk As ESS.Bussines.Su_kienModel, thu As Integer, tiet As Integer, Tu_nam As Integer, Den_nam As Integer, Tu_tuan As Integer, Den_tuan As Integer) As Boolean
        Dim sk_selected = sk
        Dim thu_selected = thu
        Dim tiet_selected = tiet
        ' ID_cb values shorter than 36 characters, including empty ones, are never checked and
        ' count as no clash.
        If sk_selected.ID_cb.Length < 36 Then Return False

        Dim minDate As Date = GetTuNgay(Tu_nam, Tu_tuan)
        Dim maxDate As Date = GetDenNgay(Den_nam, Den_tuan)
        ' Comparing to Nothing tests for the default Date that GetTuNgay/GetDenNgay return when a
        ' week is missing. A missing week means no clash.
        If minDate = Nothing Then Return False
        If maxDate = Nothing Then Return False

        ' The two date ranges overlap when the other event starts on or before maxDate and ends on
        ' or after minDate. The teacher match is a substring test, so events whose ID_cb holds
        ' several IDs also match. Events with has_cd set are ignored. The slot test uses the thu
        ' argument and the other event's period span, so tiet 3 hits an event at Tiet 2 with
        ' So_tiet 2.
        Dim list = (From c In mListSuKien
                    Where (c.ID <> sk_selected.ID) _
                AND (c.Ngay_bat_dau <= maxDate) _
                AND (c.Ngay_ket_thuc >= minDate) _
                AND (c.ID_cb.Contains(sk_selected.ID_cb)) _
                AND (c.has_cd <> True) _
                AND (c.Thu = thu) _
                AND (tiet >= c.Tiet) _
                AND (tiet <= c.Tiet + c.So_tiet - 1)).ToList

        If list.Count > 0 Then Return True


        Return False
    End Function
    ''' <summary>
    ''' Same teacher-overlap test as the week-based overload, but it takes the date range directly.
    ''' </summary>
    Private Function isTrungLichGiaoVien(sk As ESS.Bussines.Su_kienModel, thu As Integer, tiet As Integer, TuNgay As Date, DenNgay As Date) As Boolean
        Dim sk_selected = sk
        Dim thu_selected = thu
        Dim tiet_selected = tiet
        Dim minDate As DateTime = TuNgay
        Dim maxDate As DateTime = DenNgay

        If sk_selected.ID_cb.Length < 36 Then Return False

        Dim list = (From c In mListSuKien
                    Where (c.ID <> sk_selected.ID) _
                AND (c.Ngay_bat_dau <= maxDate) _
                AND (c.Ngay_ket_thuc >= minDate) _
                AND (c.ID_cb.Contains(sk_selected.ID_cb)) _
                AND (c.has_cd <> True) _
                AND (c.Thu = thu) _
                AND (tiet >= c.Tiet) _
                AND (tiet <= c.Tiet + c.So_tiet - 1)).ToList

        If list.Count > 0 Then Return True

        Return False
    End Function

#Region " Ràng buộc phạm vi "
    ''' <summary>
    ''' Returns True when any class of sk has another event overlapping the date range and the (thu,
    ''' tiet) slot. It is active only while chkCheckDieuKienPhamVi is checked.
    ''' </summary>
    Private Function isTrungPhamVi(sk As ESS.Bussines.Su_kienModel, thu As Integer, tiet As Integer, Tu_ngay As Date, Den_ngay As Date) As Boolean
        Dim sk_selected = sk
        Dim thu_selected = thu
        Dim tiet_selected = tiet

        Dim minDate As DateTime = Tu_ngay
        Dim maxDate As DateTime = Den_ngay

        If chkCheckDieuKienPhamVi.Checked = False Then
            Return False
        End If

        ' An event with no classes cannot clash on scope.
        If sk_selected.ID_lops.Count = 0 Then
            Return False
        End If

        ' The loop stops at the first class with an overlap. Matching uses Contains on the other
        ' event's AID_lop.
        For i As Integer = 0 To sk_selected.ID_lops.Count - 1

            Dim query As System.Collections.Generic.List(Of ESS.Bussines.Su_kienModel) = (From c In mListSuKien
                        Where (c.AID_lop.Contains(sk_selected.ID_lops(i))) _
                            AND (c.ID <> sk_selected.ID) _
                            AND (c.Ngay_bat_dau <= maxDate) _
                            AND (c.Ngay_ket_thuc >= minDate) _
                            AND (c.has_cd <> True) _
                            AND (c.Thu = thu) _
                            AND (tiet >= c.Tiet) _
                            AND (tiet <= c.Tiet + c.So_tiet - 1)).ToList

            If query.Count > 0 Then Return True
        Next
        Return False
    End Function
#End Region

#Region "Phòng - Thứ - Tiết"
    ''' <summary>
    ''' Room overlap check over a date range. The filter is the same as the teacher check, but it
    ''' matches on exact ID_phong equality.
    ''' </summary>
    Private Function isTrungLichPhongHoc(sk As ESS.Bussines.Su_kienModel, thu As Integer, tiet As Integer, TuNgay As Date, DenNgay As Date) As Boolean
        Dim sk_selected = sk
        Dim thu_selected = thu
        Dim tiet_selected = tiet

        Dim minDate As DateTime = TuNgay
        Dim maxDate As DateTime = DenNgay

        ' ID_phong 0 means no room is set, so there is nothing to clash with.
        If sk_selected.ID_phong = 0 Then
            Return False
        End If

        Dim query As System.Collections.Generic.List(Of ESS.Bussines.Su_kienModel) = (From c In mListSuKien
                        Where (c.ID_phong = sk_selected.ID_phong) _
                        AND (c.ID <> sk_selected.ID) _
                        AND (c.Ngay_bat_dau <= maxDate) _
                        AND (c.Ngay_ket_thuc >= minDate) _
                        AND (c.has_cd <> True) _
                        AND (c.Thu = thu) _
                        AND (tiet >= c.Tiet) _
                        AND (tiet <= c.Tiet + c.So_tiet - 1)).ToList
        If query.Count > 0 Then Return True
        Return False
    End Function

    ''' <summary>
    ''' Same room check, but the dates come from mdtKeHoachTuan rows for the start and end weeks. If
    ''' either week has no row, the result is False.
    ''' </summary>
    Private Function isTrungLichPhongHoc(sk As ESS.Bussines.Su_kienModel, thu As Integer, tiet As Integer, Tu_nam As Integer, Den_nam As Integer, Tu_tuan As Integer, Den_tuan As Integer) As Boolean
        Dim sk_selected = sk
        Dim thu_selected = thu
        Dim tiet_selected = tiet

        Dim minDate As DateTime
        Dim maxDate As DateTime

        If sk_selected.ID_phong = 0 Then
            Return False
        End If

        Dim QUERY1 As DataRow() = mdtKeHoachTuan.Select("Nam = " & Tu_nam & " AND Tuan_thu = " & Tu_tuan)
        If QUERY1.Length > 0 Then
            ' The cell value is turned into a string and implicitly converted back to a Date.
            minDate = QUERY1(0)("Tu_ngay").ToString()
        Else
            Return False
        End If

        Dim QUERY2 As DataRow() = mdtKeHoachTuan.Select("Nam = " & Den_nam & " AND Tuan_thu = " & Den_tuan)
        If QUERY2.Length > 0 Then
            maxDate = QUERY2(0)("Den_ngay").ToString()
        Else
            Return False
        End If

        Dim query As System.Collections.Generic.List(Of ESS.Bussines.Su_kienModel) = (From c In mListSuKien
                        Where (c.ID_phong = sk_selected.ID_phong) _
                        AND (c.ID <> sk_selected.ID) _
                        AND (c.Ngay_bat_dau <= maxDate) _
                        AND (c.Ngay_ket_thuc >= minDate) _
                        AND (c.has_cd <> True) _
                        AND (c.Thu = thu) _
                        AND (tiet >= c.Tiet) _
                        AND (tiet <= c.Tiet + c.So_tiet - 1)).ToList
        If query.Count > 0 Then Return True
        Return False
    End Function
#End Region
    ''' <summary>
    ''' Returns True when a day-off row covers day Thu within weeks that overlap sk's
    ''' Tu_tuan..Den_tuan. A missing or empty day-off table means no clash.
    ''' </summary>
    Private Function isTrungNgayNghi(sk As ESS.Bussines.Su_kienModel, Thu As Integer) As Boolean
        If IsNothing(mdtLichBanNgayNghi) Then Return False
        If mdtLichBanNgayNghi.Rows.Count = 0 Then Return False
        ' Thus is matched as a substring, so Thu 2 matches a Thus value such as "2,4". The week
        ' ranges overlap when the row starts on or before sk.Den_tuan and ends on or after
        ' sk.Tu_tuan.
        Dim mFilter As String = "(Thus Like '%" & Thu & "%') AND (Tu_tuan <= " & sk.Den_tuan & " And Den_tuan >= " & sk.Tu_tuan & ")"
        Dim dr = mdtLichBanNgayNghi.Select(mFilter)
        If dr.Length > 0 Then Return True
        Return False
    End Function

    Private Function isTrungLichGiaoVienMessage(sk As ESS.Bussines.Su_kienModel, ID_cb As String, thu As Integer, tiet As Integer, Tu_ngay As Date, Den_ngay As Date) As String
        Return mbllThoiKhoaBieu.isGiaoVienOK_Message(sk, ID_cb, thu, tiet, Tu_ngay, Den_ngay)
    End Function

    Private Function isKiemTraCoSoGiaoVienMessage(sk As ESS.Bussines.Su_kienModel, ID_cb As String, thu As Integer, tiet As Integer, Tu_ngay As Date, Den_ngay As Date) As String
        Return mbllThoiKhoaBieu.isGiaoVienCoSoOK_Message(sk, ID_cb, thu, tiet, Tu_ngay, Den_ngay)
    End Function

    ''' <summary>
    ''' Unlike the other message wrappers, this one takes its date range from the form fields set by
    ''' the focused-row handler.
    ''' </summary>
    Private Function isTrungLichPhamViMessage(sk As ESS.Bussines.Su_kienModel, thu As Integer, tiet As Integer) As String
        Return mbllThoiKhoaBieu.isPhamViOK_Message(sk, thu, tiet, mTu_ngay, mDen_ngay)
    End Function


    ''' <summary>
    ''' The two overloads send either a week range or a date range to the business layer, both with
    ''' the same trailing False.
    ''' </summary>
    Private Function isTrungLichPhongHocMessage(sk As ESS.Bussines.Su_kienModel, ID_phong As Integer, thu As Integer, tiet As Integer, Tu_tuan As Integer, Den_tuan As Integer) As String
        Return mbllThoiKhoaBieu.isPhongHocOK_Message(sk, ID_phong, thu, tiet, Tu_tuan, Den_tuan, False)
    End Function
    Private Function isTrungLichPhongHocMessage(sk As ESS.Bussines.Su_kienModel, ID_phong As Integer, thu As Integer, tiet As Integer, Tu_ngay As Date, Den_ngay As Date) As String
        Return mbllThoiKhoaBieu.isPhongHocOK_Message(sk, ID_phong, thu, tiet, Tu_ngay, Den_ngay, False)
    End Function

    ''' <summary>
    ''' It does nothing until loader is set. It copies the focused event's ID, class, week range and
    ''' date range into form fields, syncs the teacher lookup, and then reloads the teacher schedule
    ''' and the timetable that read those fields.
    ''' </summary>
    Private Sub crdSuKien_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles grvSuKien.FocusedRowChanged
        Try
            If loader Then
                ' With no focused row, the IDs reset to -1 and the method exits before the wait
                ' form is shown. Finally still runs.
                If IsNothing(grvSuKien.GetFocusedDataRow()) Then
                    selectedRowID = -1
                    mID = -1
                    mID_lop_tc = -1
                    Exit Sub
                End If
                selectedRowID = grvSuKien.GetFocusedDataRow()("ID")
                DevExpress.XtraSplashScreen.SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
                DevExpress.XtraSplashScreen.SplashScreenManager.Default.SetWaitFormDescription("Đang khởi tạo dữ liệu...")
                mID = grvSuKien.GetFocusedDataRow()("ID")
                mID_lop_tc = grvSuKien.GetFocusedDataRow()("ID_lop_tc")

                Dim mID_phong As Integer = IIf(IsNumeric(grvSuKien.GetFocusedDataRow()("ID_phong")), grvSuKien.GetFocusedDataRow()("ID_phong"), 0)
                Dim idGiaoVien As String = grvSuKien.GetFocusedDataRow()("ID_cb").ToString

                ' When an event has no numeric week bounds, the form-wide minimum and maximum
                ' weeks are used.
                If IsNumeric(grvSuKien.GetFocusedDataRow()("Tu_tuan")) Then mTu_tuan = grvSuKien.GetFocusedDataRow()("Tu_tuan").ToString() Else mTu_tuan = mMinWeek
                If IsNumeric(grvSuKien.GetFocusedDataRow()("Den_tuan")) Then mDen_tuan = grvSuKien.GetFocusedDataRow()("Den_tuan").ToString() Else mDen_tuan = mMaxWeek

                ' The date fields are chosen by whether the week column is numeric, not by the
                ' date column itself. Without week bounds, mMinDate/mMaxDate apply.
                If IsNumeric(grvSuKien.GetFocusedDataRow()("Tu_tuan")) Then mTu_ngay = grvSuKien.GetFocusedDataRow()("Tu_ngay").ToString() Else mTu_ngay = mMinDate
                If IsNumeric(grvSuKien.GetFocusedDataRow()("Den_tuan")) Then mDen_ngay = grvSuKien.GetFocusedDataRow()("Den_ngay").ToString() Else mDen_ngay = mMaxDate


                ' The change handler is detached while EditValue is set in code, so it does not
                ' fire a second reload. It is reattached after both loads.
                RemoveHandler luID_cb.EditValueChanged, AddressOf luID_cb_EditValueChanged
                luID_cb.EditValue = idGiaoVien

                ' LoadLichGiaoVien and LoadLich run after mTu_ngay/mDen_ngay and the week fields
                ' are set, because they read them.
                LoadLichGiaoVien(0, idGiaoVien)
                LoadLich()
                AddHandler luID_cb.EditValueChanged, AddressOf luID_cb_EditValueChanged
            End If
        Catch ex As Exception
            ' On any failure the timetable grid is unbound rather than left showing the previous
            ' event's data.
            grcTKB.DataSource = Nothing
        Finally
            ' The wait form is closed in Finally, so it is dismissed on success, on failure and on
            ' the early exit.
            DevExpress.XtraSplashScreen.SplashScreenManager.CloseForm(False)
        End Try
    End Sub

End Class
