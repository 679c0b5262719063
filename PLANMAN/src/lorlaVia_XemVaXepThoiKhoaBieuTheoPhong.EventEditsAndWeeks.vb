' Handles edits to the event grid of the room timetable form, saving changes to the week range,
' period count, weekday, period or note of one teaching event, and holds the week-plan helpers
' those edits rely on. An edit is refused when the whole timetable is locked, when the row is
' locked, or when the event has a check-in log entry. Each accepted change updates the matching
' Su_kienModel in mListSuKien, stores it through mbllThoiKhoaBieu.bllSuKienTinChi, and adds a
' pre-change copy to mListSuKienThayDoi. Week numbers are valid only when mkhTuan has a plan week
' with that year and week number.
Imports ESS.Bussines
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraEditors
Imports DevExpress.XtraSplashScreen
Imports DevExpress.XtraPrinting
Imports DevExpress.Utils
Imports System.Globalization

Partial Public Class lorlaVia_XemVaXepThoiKhoaBieuTheoPhong
    Inherits Form

#Region " Add/Update/Delete sự kiện "
#Region " Update Sự kiện theo Combobox "
    ''' <summary>
    ''' Runs for every grid cell edit, so each change is checked against the screen lock, the row
    ''' lock and the check-in log before any branch saves it. Any exception is caught and its
    ''' message is shown, leaving the list and the database in whatever state they had reached.
    ''' </summary>
    Private Sub crdSuKien_CellValueChanged(sender As Object, e As CellValueChangedEventArgs) Handles grvSuKien.CellValueChanged
        Try
            ' loader acts as a re-entry guard: the week branch sets it to False while it writes
            ' old values back, so those writes stop here.
            If Not loader Then Exit Sub
            If IsNothing(grvSuKien.GetFocusedDataRow) Then Exit Sub

            If Locked = True Then
                MessageBox.Show("Lịch học này đã bị khóa. Vui lòng mở khóa để có thể thay đổi lịch học.", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            If grvSuKien.GetFocusedDataRow()("Locked") Then
                MessageBox.Show("Sự kiện này đã bị khóa. Vui lòng mở khóa để có thể thay đổi.", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            ' CheckNhatKyTheoDoiLop returning False means the event was already checked in, so the
            ' edit is refused.
            If Not CheckNhatKyTheoDoiLop(grvSuKien.GetFocusedDataRow()("ID")) Then
                MessageBox.Show("Sự kiện này đã checkin trên cổng, bạn không thể chỉnh sửa nó nữa./.", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            '=========================Đổi tuần=================
            If loader And (e.Column.FieldName = "Tu_tuan" Or e.Column.FieldName = "Den_tuan" Or e.Column.FieldName = "So_tiet") Then
                Dim Tu_tuan As Integer = grvSuKien.GetRowCellValue(e.RowHandle, "Tu_tuan")
                Dim Den_tuan As Integer = grvSuKien.GetRowCellValue(e.RowHandle, "Den_tuan")
                Dim Tu_nam As Integer = grvSuKien.GetRowCellValue(e.RowHandle, "Tu_nam")
                Dim Den_nam As Integer = grvSuKien.GetRowCellValue(e.RowHandle, "Den_nam")
                Dim So_tiet As Integer = grvSuKien.GetRowCellValue(e.RowHandle, "So_tiet")
                Dim idAcc As Integer = grvSuKien.GetRowCellValue(e.RowHandle, "ID")
                Dim mRowHandle As Integer = grvSuKien.FocusedRowHandle
                ' The model's current weeks, years, dates and period count are captured before
                ' DoiTuan changes them, so the cancel path can write them back into the row.
                Dim skRoot As Su_kienModel = mListSuKien.Where(Function(x) x.ID = idAcc).FirstOrDefault
                Dim tuTuan As Integer = skRoot.Tu_tuan
                Dim denTuan As Integer = skRoot.Den_tuan
                Dim tuNam As Integer = skRoot.Tu_nam
                Dim denNam As Integer = skRoot.Den_nam
                Dim tuNgay As DateTime = skRoot.Tu_ngay
                Dim denNgay As DateTime = skRoot.Den_ngay
                Dim tuTuanTrongDot As Integer = skRoot.Tu_tuan_trong_dot
                Dim denTuanTrongDot As Integer = skRoot.Den_tuan_trong_dot
                Dim soTiet As Integer = skRoot.So_tiet
                ' CheckTuanThuTrongKeHoach returns True when the year and week pair is missing
                ' from the week plan, so True here means invalid.
                If CheckTuanThuTrongKeHoach(Tu_nam, Tu_tuan) Then
                    MessageBox.Show("Giá trị từ tuần " & Tu_tuan & " không hợp lệ")
                    GoTo cancel
                End If
                If CheckTuanThuTrongKeHoach(Den_nam, Den_tuan) Then
                    MessageBox.Show("Giá trị đến tuần " & Den_tuan & " không hợp lệ")
                    GoTo cancel
                End If

                ' DoiTuan returns an empty string on success and a message text when the change is
                ' refused.
                Dim tb As String = DoiTuan(idAcc, Tu_nam, Den_nam, Tu_tuan, Den_tuan, So_tiet)

                ' A non-positive ID also takes the cancel path, even when DoiTuan returned no
                ' message.
                If idAcc <= 0 Or tb <> String.Empty Then
                    MessageBox.Show(tb)
                    GoTo cancel
                Else
                    GoTo inettiet
                End If
cancel:
                loader = False
                ' The handler is detached while the old values are written back, so these
                ' SetRowCellValue calls do not start another pass through this method.
                RemoveHandler grvSuKien.CellValueChanged, AddressOf crdSuKien_CellValueChanged
                grvSuKien.SetRowCellValue(e.RowHandle, "Tu_nam", tuNam)
                grvSuKien.SetRowCellValue(e.RowHandle, "Den_nam", denNam)
                grvSuKien.SetRowCellValue(e.RowHandle, "Tu_tuan", tuTuan)
                grvSuKien.SetRowCellValue(e.RowHandle, "Den_tuan", denTuan)
                grvSuKien.SetRowCellValue(e.RowHandle, "Tu_ngay", tuNgay)
                grvSuKien.SetRowCellValue(e.RowHandle, "Den_ngay", denNgay)
                grvSuKien.SetRowCellValue(e.RowHandle, "So_tiet", soTiet)
                AddHandler grvSuKien.CellValueChanged, AddressOf crdSuKien_CellValueChanged
                loader = True
                ' The placed-period count is recalculated on both paths, whether the change was
                ' kept or rolled back.
                UpdateTietDaXep(skRoot)
                GoTo finish
inettiet:
                UpdateTietDaXep(skRoot)
finish:
                ' mID is set before the focused-row handler is called with Nothing arguments, so
                ' the refresh works on the edited event.
                mID = idAcc
                crdSuKien_FocusedRowChanged(Nothing, Nothing)
            End If
            ' Changing the weekday or period cell either clears that part of the schedule or moves
            ' the event after clash checks.
            If loader And (e.Column.FieldName = "Thu" Or e.Column.FieldName = "Tiet") Then
                Dim So_tiet As Integer = grvSuKien.GetRowCellValue(e.RowHandle, "So_tiet")
                Dim Thu As Object = grvSuKien.GetRowCellValue(e.RowHandle, "Thu")
                Dim Tiet As Object = grvSuKien.GetRowCellValue(e.RowHandle, "Tiet")
                Dim idAcc As Integer = grvSuKien.GetRowCellValue(e.RowHandle, "ID")
                Dim mRowHandle As Integer = grvSuKien.FocusedRowHandle

                Dim skRoot As Su_kienModel = mListSuKien.Where(Function(x) x.ID = idAcc).FirstOrDefault
                ' skChanged holds the event as it was before this edit; it is the copy logged to
                ' mListSuKienThayDoi.
                Dim skChanged As Su_kienModel = skRoot.Copy
                ' An emptied weekday cell unschedules the day: -1 marks it unset and the model is
                ' saved at once, without clash checks.
                If e.Column.FieldName = "Thu" And String.IsNullOrEmpty(Thu.ToString) Then
                    '========================KHÓA LỊCH==================
                    If Locked = True Then
                        Thongbao("Lịch học đã bị khóa. Vui lòng mở khóa để có thể thay đổi lịch học.", MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
                        Exit Sub
                    End If
                    skRoot.Thu = -1
                    ' SetLichHoc is called after the field change and before Update, so the saved
                    ' model reflects the cleared value.
                    skRoot.SetLichHoc()
                    mbllThoiKhoaBieu.bllSuKienTinChi.Update(skRoot, mNam_hoc)
                    skChanged.Mo_ta_thay_doi = "Xóa thứ"
                    mListSuKienThayDoi.Add(skChanged)

                    ' The handler is detached so writing the empty text back into the cell does
                    ' not re-enter this method.
                    RemoveHandler grvSuKien.CellValueChanged, AddressOf crdSuKien_CellValueChanged
                    grvSuKien.SetFocusedRowCellValue("Thu", String.Empty)
                    AddHandler grvSuKien.CellValueChanged, AddressOf crdSuKien_CellValueChanged
                    ' The placed-period count is only recalculated when the row already holds a
                    ' numeric value for it.
                    If IsNumeric(grvSuKien.GetFocusedDataRow()("So_tiet_da_xep")) Then UpdateTietDaXep(skRoot)
                    LoadLich()
                    Exit Sub
                ElseIf e.Column.FieldName = "Tiet" And String.IsNullOrEmpty(Tiet.ToString) Then
                    '========================KHÓA LỊCH==================
                    If Locked = True Then
                        Thongbao("Lịch học đã bị khóa. Vui lòng mở khóa để có thể thay đổi lịch học.", MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
                        Exit Sub
                    End If
                    skRoot.Tiet = -1
                    skRoot.SetLichHoc()
                    mbllThoiKhoaBieu.bllSuKienTinChi.Update(skRoot, mNam_hoc)
                    skChanged.Mo_ta_thay_doi = "Xóa tiết"
                    mListSuKienThayDoi.Add(skChanged)

                    RemoveHandler grvSuKien.CellValueChanged, AddressOf crdSuKien_CellValueChanged
                    grvSuKien.SetFocusedRowCellValue("Tiet", String.Empty)
                    AddHandler grvSuKien.CellValueChanged, AddressOf crdSuKien_CellValueChanged
                    If IsNumeric(grvSuKien.GetFocusedDataRow()("So_tiet_da_xep")) Then UpdateTietDaXep(skRoot)
                    LoadLich()
                    Exit Sub
                ElseIf Not IsNothing(skRoot) And Not String.IsNullOrEmpty(Thu.ToString) And Not String.IsNullOrEmpty(Tiet.ToString) Then
                    ' Grid values are converted to zero-based model values: period text "3-5"
                    ' gives 3 - 1 = 2, and weekday 4 gives 4 - 2 = 2.
                    Tiet = CDbl(Tiet.ToString.Split("-")(0)) - 1
                    Thu = Thu - 2
                    ' Kept so that answering No at any of the warnings below puts the model back
                    ' to its old weekday and period, and the edited cell back to its old text, as
                    ' the list shows it, so that a later edit of the other column does not save
                    ' the declined value.
                    Dim thuGoc As Integer = skRoot.Thu
                    Dim tietGoc As Integer = skRoot.Tiet
                    ' Rebuilds the cell's previous text from the model: thuGoc 6 shows as "CN",
                    ' thuGoc 2 as "4", and tietGoc 2 with So_tiet 3 as "3-5"; -1 shows as an empty
                    ' cell.
                    Dim oGoc As Object = If(e.Column.FieldName = "Thu", If(thuGoc < 0, "", If(thuGoc = 6, "CN", CStr(thuGoc + 2))), If(tietGoc < 0, "", (tietGoc + 1) & "-" & (tietGoc + So_tiet)))
                    ' The new values are put on the model before the checks run, because the check
                    ' functions receive skRoot.
                    skRoot.Thu = Thu
                    skRoot.Tiet = Tiet
                    Dim tinhTrungTiet As String = String.Empty

                    ' Checks run in this order: range clash, school-wide day off, room clash,
                    ' teacher clash, teacher campus; answering Yes to each warning lets the move
                    ' go ahead.
                    tinhTrungTiet = isTrungLichPhamViMessage(skRoot, Thu, Tiet)
                    If tinhTrungTiet <> String.Empty Then
                        If DialogResult.No = MessageBox.Show(tinhTrungTiet & ". Bạn có muốn tiếp tục ?", "Lưu ý", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) Then
                            skRoot.Thu = thuGoc
                            skRoot.Tiet = tietGoc
                            grvSuKien.GetDataRow(e.RowHandle)(e.Column.FieldName) = oGoc
                            Exit Sub
                        End If
                    End If
                    ' The day-off check only applies when a weekday is set.
                    If skRoot.Thu >= 0 Then
                        If isTrungNgayNghi(skRoot, skRoot.Thu) Then
                            If DialogResult.No = MessageBox.Show("Lịch hiện tại trùng với lịch nghỉ toàn trường. Bạn có muốn tiếp tục ?", "Lưu ý", MessageBoxButtons.YesNo, MessageBoxIcon.Question) Then
                                skRoot.Thu = thuGoc
                                skRoot.Tiet = tietGoc
                                grvSuKien.GetDataRow(e.RowHandle)(e.Column.FieldName) = oGoc
                                Exit Sub
                            End If
                        End If
                    End If
                    ' The room check needs a room and both week bounds to be set.
                    If skRoot.ID_phong > 0 And skRoot.Tu_tuan > 0 And skRoot.Den_tuan > 0 Then
                        tinhTrungTiet = isTrungLichPhongHocMessage(skRoot, skRoot.ID_phong, Thu, Tiet, skRoot.Tu_ngay, skRoot.Den_ngay)
                        If tinhTrungTiet <> String.Empty Then
                            If DialogResult.No = MessageBox.Show(tinhTrungTiet & ". Bạn có muốn tiếp tục ?", "Lưu ý", MessageBoxButtons.YesNo, MessageBoxIcon.Question) Then
                                skRoot.Thu = thuGoc
                                skRoot.Tiet = tietGoc
                                grvSuKien.GetDataRow(e.RowHandle)(e.Column.FieldName) = oGoc
                                Exit Sub
                            End If
                        End If
                    End If
                    ' Both teacher checks need a teacher ID that IsGuid accepts and both week
                    ' bounds to be set.
                    If IsGuid(skRoot.ID_cb) And skRoot.Tu_tuan > 0 And skRoot.Den_tuan > 0 Then
                        tinhTrungTiet = isTrungLichGiaoVienMessage(skRoot, skRoot.ID_cb, skRoot.Thu, skRoot.Tiet, skRoot.Tu_ngay, skRoot.Den_ngay)
                        If tinhTrungTiet <> String.Empty Then
                            If DialogResult.No = MessageBox.Show(tinhTrungTiet & ". Bạn có muốn tiếp tục ?", "Lưu ý", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) Then
                                skRoot.Thu = thuGoc
                                skRoot.Tiet = tietGoc
                                grvSuKien.GetDataRow(e.RowHandle)(e.Column.FieldName) = oGoc
                                Exit Sub
                            End If
                        End If
                        tinhTrungTiet = isKiemTraCoSoGiaoVienMessage(skRoot, skRoot.ID_cb, skRoot.Thu, skRoot.Tiet, skRoot.Tu_ngay, skRoot.Den_ngay)
                        If tinhTrungTiet <> String.Empty Then
                            If DialogResult.No = MessageBox.Show(tinhTrungTiet & ". Bạn có muốn tiếp tục ?", "Lưu ý", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) Then
                                skRoot.Thu = thuGoc
                                skRoot.Tiet = tietGoc
                                grvSuKien.GetDataRow(e.RowHandle)(e.Column.FieldName) = oGoc
                                Exit Sub
                            End If
                        End If
                    End If
                    ' Set_Buoi_hoc receives the accepted zero-based weekday and period.
                    Set_Buoi_hoc(skRoot, Thu, Tiet)

                    skChanged.Mo_ta_thay_doi = "Thay đổi thứ tiết"
                    mListSuKienThayDoi.Add(skChanged)
                    ' The placed-period count is only recalculated when the event had no weekday
                    ' or period before this move.
                    If tietGoc < 0 Or thuGoc < 0 Then
                        If IsNumeric(grvSuKien.GetFocusedDataRow()("So_tiet_da_xep")) Then UpdateTietDaXep(skRoot)
                    End If

                End If

            End If
            ' Editing the note saves the model through UpdateVALLALIN and logs the old copy; the
            ' timetable lock also blocks this change.
            If loader And e.Column.FieldName = "Ghi_chu" Then
                If Locked = True Then
                    Thongbao("Lịch học đã bị khóa, bạn chỉ có thể xếp giáo viên. Vui lòng mở khóa để có thể thay đổi lịch học.", MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
                    Exit Sub
                End If
                Dim idGhiChu As Integer = grvSuKien.GetRowCellValue(e.RowHandle, "ID")
                Dim Ghi_chu As String = grvSuKien.GetRowCellValue(e.RowHandle, "Ghi_chu").ToString
                Dim mRowHandle As Integer = grvSuKien.FocusedRowHandle
                Dim sk As Su_kienModel = mListSuKien.Where(Function(x) x.ID = idGhiChu).FirstOrDefault
                If Not IsNothing(sk) Then
                    Dim skOld As Su_kienModel = sk.Copy
                    sk.Ghi_chu = Ghi_chu
                    mbllThoiKhoaBieu.bllSuKienTinChi.UpdateVALLALIN(sk, mNam_hoc)
                    skOld.Mo_ta_thay_doi = "Thay đổi từ ghi chú"
                    mListSuKienThayDoi.Add(skOld)
                    mID = idGhiChu
                    crdSuKien_FocusedRowChanged(Nothing, Nothing)
                End If
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
        End Try
    End Sub

#End Region


#End Region

#Region "Các hàm phụ trợ "
    ''' <summary>
    ''' Scans mkhTuan for a plan week with the given year and week number; returns False when one is
    ''' found and True otherwise.
    ''' </summary>
    Private Function CheckTuanThuTrongKeHoach(Nam As Integer, Tuan_thu As Integer) As Boolean
        For i As Integer = 0 To mkhTuan.Count - 1
            If mkhTuan.KeHoachTuan(i).Nam = Nam And mkhTuan.KeHoachTuan(i).Tuan_thu = Tuan_thu Then Return False
        Next
        Return True
    End Function

    ''' <summary>
    ''' Returns the start date of the matching plan week; with no match the function ends without a
    ''' Return and gives the default DateTime value.
    ''' </summary>
    Private Function GetTuNgayKhTuan(Nam As Integer, Tuan_thu As Integer) As DateTime
        For i As Integer = 0 To mkhTuan.Count - 1
            If mkhTuan.KeHoachTuan(i).Nam = Nam And mkhTuan.KeHoachTuan(i).Tuan_thu = Tuan_thu Then Return mkhTuan.KeHoachTuan(i).Tu_ngay
        Next
    End Function
    ''' <summary>
    ''' Same search as GetTuNgayKhTuan, but returns the end date of the matching plan week, or the
    ''' default DateTime value when none matches.
    ''' </summary>
    Private Function GetDenNgayKhTuan(Nam As Integer, Tuan_thu As Integer) As DateTime
        For i As Integer = 0 To mkhTuan.Count - 1
            If mkhTuan.KeHoachTuan(i).Nam = Nam And mkhTuan.KeHoachTuan(i).Tuan_thu = Tuan_thu Then Return mkhTuan.KeHoachTuan(i).Den_ngay
        Next
    End Function
    ''' <summary>
    ''' Sets the week bounds and period count on the event in mListSuKien, checks for a teacher
    ''' clash and then a room clash, and saves only when neither is found. When the timetable is
    ''' locked it shows the notice and returns an empty string. On a clash only Tu_tuan and Den_tuan
    ''' are put back, and the message names the teacher or room. The event's dates are not
    ''' recalculated here.
    ''' </summary>
    Private Function DoiTuan(ID As Integer, Tu_tuan As Integer, Den_tuan As Integer, So_tiet As Integer) As String
        Dim idAcc As Integer = ID
        If Locked = True Then
            Thongbao("Lịch học đã bị khóa, bạn chỉ có thể xếp giáo viên. Vui lòng mở khóa để có thể thay đổi lịch học.", MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
            Return ""
        End If

        Dim sk As Su_kienModel = mListSuKien.Where(Function(x) x.ID = idAcc).FirstOrDefault
        If Not IsNothing(sk) Then
            Dim tuTuan As Integer = sk.Tu_tuan
            Dim denTuan As Integer = sk.Den_tuan
            sk.Tu_tuan = Tu_tuan
            sk.Den_tuan = Den_tuan
            sk.Tu_tuan_trong_dot = Tu_tuan
            sk.Den_tuan_trong_dot = Den_tuan
            sk.So_tiet = So_tiet
            If isTrungLichGiaoVien(sk, sk.Thu, sk.Tiet, sk.Tu_ngay, sk.Den_ngay) = True Then
                sk.Tu_tuan = tuTuan
                sk.Den_tuan = denTuan
                Return "Giáo viên " & sk.Ho_ten & " trùng lịch lớp khác từ tuần " & Tu_tuan & " đến tuần " & Den_tuan
            End If
            If isTrungLichPhongHoc(sk, sk.Thu, sk.Tiet, sk.Tu_ngay, sk.Den_ngay) Then
                sk.Tu_tuan = tuTuan
                sk.Den_tuan = denTuan
                Return "Phòng học " & sk.So_phong & " trùng lịch lớp khác từ tuần " & Tu_tuan & " đến tuần " & Den_tuan
            End If

            mbllThoiKhoaBieu.bllSuKienTinChi.Update(sk, mNam_hoc)
        End If
        Return String.Empty
    End Function

    ''' <summary>
    ''' Year-aware week change used by the grid handler: when the lock or check-in test fails, or a
    ''' clash is found, it returns the message text; it returns an empty string after saving.
    ''' </summary>
    Private Function DoiTuan(ID As Integer, Tu_nam As Integer, Den_nam As Integer, Tu_tuan As Integer, Den_tuan As Integer, So_tiet As Integer) As String
        Dim idAcc As Integer = ID
        If Locked = True Then
            Return "Lịch học đã bị khóa, bạn chỉ có thể xếp giáo viên. Vui lòng mở khóa để có thể thay đổi lịch học."
        End If
        If CheckNhatKyTheoDoiLop(idAcc) = False Then
            Return "Sự kiện này đã checkin trên cổng, bạn không thể chỉnh sửa nó nữa./."
        End If
        Dim sk As Su_kienModel = mListSuKien.Where(Function(x) x.ID = idAcc).FirstOrDefault
        ' The copy is taken before any field changes, so the change log keeps the event's previous
        ' weeks and dates.
        Dim skChanged As Su_kienModel = sk.Copy
        If Not IsNothing(sk) Then

            ' The new date range runs from the first day of the start week to the last day of the
            ' end week, both taken from the week plan.
            Dim ngayHoc As DateTime = GetTuNgayKhTuan(Tu_nam, Tu_tuan)
            Dim ngayBatDau As DateTime = GetDenNgayKhTuan(Den_nam, Den_tuan)

            Dim tuTuan As Integer = sk.Tu_tuan
            Dim denTuan As Integer = sk.Den_tuan
            Dim tuNam As Integer = sk.Tu_nam
            Dim denNam As Integer = sk.Den_nam
            Dim tuNgay As DateTime = sk.Tu_ngay
            Dim denNgay As DateTime = sk.Den_ngay
            Dim tuTuanTrongDot As Integer = sk.Tu_tuan_trong_dot
            Dim denTuanTrongDot As Integer = sk.Den_tuan_trong_dot
            Dim soTiet As Integer = sk.So_tiet

            sk.Tu_tuan = Tu_tuan
            sk.Den_tuan = Den_tuan
            sk.Tu_nam = Tu_nam
            sk.Den_nam = Den_nam
            ' The in-term week bounds are set to the same numbers as the plan week bounds.
            sk.Tu_tuan_trong_dot = Tu_tuan
            sk.Den_tuan_trong_dot = Den_tuan

            sk.Tu_ngay = ngayHoc
            sk.Den_ngay = ngayBatDau
            sk.So_tiet = So_tiet
            ' On a clash the weeks, years, dates and period count are put back before returning,
            ' so mListSuKien matches what is stored.
            If isTrungLichGiaoVien(sk, sk.Thu, sk.Tiet, sk.Tu_ngay, sk.Den_ngay) = True Then

                sk.Tu_tuan = tuTuan
                sk.Den_tuan = denTuan
                sk.Tu_nam = tuNam
                sk.Den_nam = denNam
                sk.Tu_ngay = tuNgay
                sk.Den_ngay = denNgay
                sk.Tu_tuan_trong_dot = tuTuanTrongDot
                sk.Den_tuan_trong_dot = denTuanTrongDot
                sk.So_tiet = soTiet

                Return "Giáo viên " & sk.Ho_ten & " trùng lịch lớp khác từ tuần " & Tu_tuan & " đến tuần " & Den_tuan
            End If
            If isTrungLichPhongHoc(sk, sk.Thu, sk.Tiet, sk.Tu_ngay, sk.Den_ngay) Then

                sk.Tu_tuan = tuTuan
                sk.Den_tuan = denTuan
                sk.Tu_nam = tuNam
                sk.Den_nam = denNam
                sk.Tu_ngay = tuNgay
                sk.Den_ngay = denNgay
                sk.Tu_tuan_trong_dot = tuTuanTrongDot
                sk.Den_tuan_trong_dot = denTuanTrongDot
                sk.So_tiet = soTiet

                Return "Phòng học " & sk.So_phong & " trùng lịch lớp khác từ tuần " & Tu_tuan & " đến tuần " & Den_tuan
            End If

            ' After both clash checks pass, the model is saved, the old copy is logged as a
            ' week-range change, and the placed-period count is updated.
            mbllThoiKhoaBieu.bllSuKienTinChi.UpdateVALLALIN(sk, mNam_hoc)
            skChanged.Mo_ta_thay_doi = "Thay đổi từ tuần, đến tuần"
            mListSuKienThayDoi.Add(skChanged)
            UpdateTietDaXep(skChanged)
        End If
        Return String.Empty
    End Function

#End Region

    ''' <summary>
    ''' Loads plan weeks for mTu_nam to mDen_nam between the term's start and end weeks.
    ''' DefaultView.ToTable makes a new DataTable on each call, so the grid and the two week lookups
    ''' are each bound to their own copy of mdtKeHoachTuan.
    ''' </summary>
    Private Sub FillTuanThu()
        Dim ttBll As New KeHoachTuan_BLL
        mdtKeHoachTuan = ttBll.Load_KeHoachTuan_List(mTu_nam, mDen_nam, Tuan_bat_dau_ky, Tuan_ket_thuc_ky)
        grcKeHoachTuan.DataSource = mdtKeHoachTuan.DefaultView.ToTable
        luTu_tuan.Properties.DataSource = mdtKeHoachTuan.DefaultView.ToTable
        luDen_tuan.Properties.DataSource = mdtKeHoachTuan.DefaultView.ToTable
    End Sub


    ''' <summary>
    ''' Week number of the year under the current thread culture's week rule and first day of week,
    ''' so the result can differ between machines with different regional settings.
    ''' </summary>
    Public Function GetWeekOrderInYear(ByVal time As DateTime) As Integer
        Dim culture As CultureInfo = CultureInfo.CurrentCulture
        Dim calendar As Calendar = culture.Calendar
        Dim weekOfYearRule As CalendarWeekRule = culture.DateTimeFormat.CalendarWeekRule
        Dim firstDayOfWeek As DayOfWeek = culture.DateTimeFormat.FirstDayOfWeek
        Dim weekOrder As Integer = calendar.GetWeekOfYear(time, weekOfYearRule, firstDayOfWeek)
        Return weekOrder
    End Function

    ''' <summary>
    ''' Looks up the plan row by ID_kh_tuan in mdtKeHoachTuan and returns its Tuan_thu, or 0 when no
    ''' row matches.
    ''' </summary>
    Public Function GetTuanThuByID_kh(ID_kh_tuan As Integer) As Integer
        Dim r() = mdtKeHoachTuan.Select("ID_kh_tuan='" & ID_kh_tuan & "'")
        If r.Length > 0 Then Return r(0).Item("Tuan_thu") Else Return 0
    End Function

    ''' <summary>
    ''' Returns the week number unchanged; both conversions are identity mappings.
    ''' </summary>
    Public Function ConvertTuanThu_SYVEREL_ToQuaveRex(Tuan_thu As Integer) As Integer
        Return Tuan_thu
    End Function

    Public Function ConvertTuanThu_QuaveRex_ToSYVEREL(Tuan_thu As Integer) As Integer
        Return Tuan_thu
    End Function

End Class
