' Handles edits to class sessions shown in the grvSuKien grid and the week-plan lookups behind
' them. A change to the start week, end week or period count goes through the week-plan checks. It
' is then passed to the six-argument DoiTuan, which derives the dates, checks teacher, room and
' holiday clashes, and saves; if that fails, the handler writes the old values back into the grid.
' A change to the weekday or period is checked for clashes in scope, with holidays, room, teacher
' and teacher campus, and the user answers Yes/No at each clash. All paths work on the session
' objects in mListSuKien and log a pre-change copy into mListSuKienThayDoi. They also share the
' loader and Locked flags, and the handler detaches itself while it writes grid cells so those
' writes do not re-enter it.
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.Data.Filtering
Imports DevExpress.Data
Imports ESS

Partial Public Class lorlaVia_XemVaXepThoiKhoaBieuTheoLopPhamVi
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Routes each edited cell by column: the week and period-count columns, the weekday and period
    ''' columns, and the note column. Each branch re-reads the row through e.RowHandle and finds the
    ''' matching session in mListSuKien by ID.
    ''' </summary>
    Private Sub crdSuKien_CellValueChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles grvSuKien.CellValueChanged
        Try
            ' loader is False while the form is loading or while this handler writes cells itself,
            ' so edits made then are ignored.
            If loader = False Then Exit Sub
            If IsNothing(grvSuKien.GetFocusedDataRow) Then Exit Sub
            If Locked Then
                MessageBox.Show("Lịch học này đã bị khóa. Vui lòng mở khóa để có thể thay đổi lịch học.", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            ' The whole timetable (Locked) and the single session row (the row's Locked column)
            ' are checked separately; either one blocks every kind of edit below.
            If CBool(grvSuKien.GetFocusedDataRow().Item("Locked")) Then
                MessageBox.Show("Sự kiện này đã bị khóa. Vui lòng mở khóa để có thể thay đổi.", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            ' This parses as (CheckNhatKyTheoDoiLop(...) = False) = True, so the edit is refused
            ' when the check returns False; DoiTuan applies the same rule.
            If CheckNhatKyTheoDoiLop(CInt(grvSuKien.GetFocusedDataRow().Item("ID"))) = False = True Then
                MessageBox.Show("Sự kiện này đã checkin trên cổng, bạn không thể chỉnh sửa nó nữa./.", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            ' Week and period-count branch: years are read from the row as they stand, and only
            ' weeks and So_tiet are expected to change here.
            If loader And (e.Column.FieldName = "Tu_tuan" Or e.Column.FieldName = "Den_tuan" Or e.Column.FieldName = "So_tiet") Then

                Dim Tu_tuan As Integer = grvSuKien.GetRowCellValue(e.RowHandle, "Tu_tuan")
                Dim Den_tuan As Integer = grvSuKien.GetRowCellValue(e.RowHandle, "Den_tuan")
                Dim Tu_nam As Integer = grvSuKien.GetRowCellValue(e.RowHandle, "Tu_nam")
                Dim Den_nam As Integer = grvSuKien.GetRowCellValue(e.RowHandle, "Den_nam")
                Dim So_tiet As Integer = grvSuKien.GetRowCellValue(e.RowHandle, "So_tiet")
                Dim ID As Integer = grvSuKien.GetRowCellValue(e.RowHandle, "ID")
                Dim rowHandle As Integer = grvSuKien.FocusedRowHandle
                ' The old values are captured before DoiTuan changes the session, so the restore
                ' path below can put the grid cells back.
                Dim sk0 = (From x In mListSuKien Where x.ID = ID).FirstOrDefault
                Dim Tu_tuan_0 As Integer = sk0.Tu_tuan
                Dim Den_tuan_0 As Integer = sk0.Den_tuan
                Dim Tu_nam_0 As Integer = sk0.Tu_nam
                Dim Den_nam_0 As Integer = sk0.Den_nam
                Dim Tu_ngay_0 As Date = sk0.Tu_ngay
                Dim Den_ngay_0 As Date = sk0.Den_ngay
                Dim Tu_tuan_trong_dot_0 As Integer = sk0.Tu_tuan_trong_dot
                Dim Den_tuan_trong_dot_0 As Integer = sk0.Den_tuan_trong_dot
                Dim So_tiet_0 As Integer = sk0.So_tiet
                ' CheckTuanThuTrongKeHoach returns True when the (year, week) pair is absent from
                ' the week plan. The start week is tested first, so only one invalid-week message
                ' appears per edit.
                If CheckTuanThuTrongKeHoach(Tu_nam, Tu_tuan) Then
                    MessageBox.Show("Giá trị từ tuần " & Tu_tuan & " không hợp lệ")
                ElseIf CheckTuanThuTrongKeHoach(Den_nam, Den_tuan) Then
                    MessageBox.Show("Giá trị đến tuần " & Den_tuan & " không hợp lệ")
                Else
                    Dim kq As String = DoiTuan(ID, Tu_nam, Den_nam, Tu_tuan, Den_tuan, So_tiet)
                    ' Only an empty result with a positive ID counts as success and jumps past the
                    ' restore block.
                    If ID <= 0 Or kq <> String.Empty Then
                        MessageBox.Show(kq)
                    Else
                        GoTo laub
                    End If
                End If

                ' Restore path: loader is cleared and the handler is detached so that each
                ' SetRowCellValue below does not fire this handler again.
                loader = False

                RemoveHandler grvSuKien.CellValueChanged, AddressOf crdSuKien_CellValueChanged
                grvSuKien.SetRowCellValue(e.RowHandle, "Tu_nam", Tu_nam_0)
                grvSuKien.SetRowCellValue(e.RowHandle, "Den_nam", Den_nam_0)

                grvSuKien.SetRowCellValue(e.RowHandle, "Tu_tuan", Tu_tuan_0)
                grvSuKien.SetRowCellValue(e.RowHandle, "Den_tuan", Den_tuan_0)
                grvSuKien.SetRowCellValue(e.RowHandle, "Tu_ngay", Tu_ngay_0)
                grvSuKien.SetRowCellValue(e.RowHandle, "Den_ngay", Den_ngay_0)
                grvSuKien.SetRowCellValue(e.RowHandle, "So_tiet", So_tiet_0)
                AddHandler grvSuKien.CellValueChanged, AddressOf crdSuKien_CellValueChanged

                loader = True
                ' The scheduled-period count is refreshed even after a revert, because the
                ' restored fields may differ from what the grid showed.
                UpdateTietDaXep(sk0)

                ' The restore path skips the success label; both paths meet at labv, which
                ' refocuses the edited session through mID and FocusedRowChanged.
                GoTo labv
laub:
                UpdateTietDaXep(sk0)
labv:
                mID = ID
                crdSuKien_FocusedRowChanged(Nothing, Nothing)
            End If



            ' Weekday and period branch. The grid shows weekday 2..7 or "CN" and the period as
            ' "first-last", while the session stores zero-based indexes, with -1 meaning not
            ' scheduled.
            If loader And (e.Column.FieldName = "Thu" Or e.Column.FieldName = "Tiet") Then
                Dim So_tiet As Integer = grvSuKien.GetRowCellValue(e.RowHandle, "So_tiet")
                Dim Thu As Object = grvSuKien.GetRowCellValue(e.RowHandle, "Thu")
                Dim Tiet As Object = grvSuKien.GetRowCellValue(e.RowHandle, "Tiet")
                Dim ID As Integer = grvSuKien.GetRowCellValue(e.RowHandle, "ID")
                Dim rowHandle As Integer = grvSuKien.FocusedRowHandle
                Dim sk = (From x In mListSuKien Where x.ID = ID).FirstOrDefault
                ' sk2 is taken before any change so that the log in mListSuKienThayDoi holds the
                ' session's previous state along with a description.
                Dim sk2 As Bussines.Su_kienModel = sk.Copy


                ' Clearing the weekday (and, in the next block, the period) sets the field to -1
                ' and saves at once with Update. No clash checks run, since nothing is being
                ' placed.
                If e.Column.FieldName = "Thu" And String.IsNullOrEmpty(Thu.ToString) Then
                    If Locked Then
                        Thongbao("Lịch học đã bị khóa. Vui lòng mở khóa để có thể thay đổi lịch học.", vbInformation, "Thông báo", ContentAlignment.MiddleCenter)

                        Exit Sub
                    End If

                    sk.Thu = -1
                    sk.SetLichHoc()
                    mbllThoiKhoaBieu.bllSuKienTinChi.Update(sk, mNam_hoc)
                    sk2.Mo_ta_thay_doi = "Xóa thứ"
                    mListSuKienThayDoi.Add(sk2)

                    RemoveHandler grvSuKien.CellValueChanged, AddressOf crdSuKien_CellValueChanged
                    ' The cell is rewritten as an empty string with the handler detached, so this
                    ' write does not re-enter the clearing path.
                    grvSuKien.SetFocusedRowCellValue("Thu", String.Empty)
                    AddHandler grvSuKien.CellValueChanged, AddressOf crdSuKien_CellValueChanged

                    ' The count is refreshed only when the row's So_tiet_da_xep holds a number;
                    ' LoadLich then reloads the schedule and the handler ends.
                    If IsNumeric(grvSuKien.GetFocusedDataRow().Item("So_tiet_da_xep")) Then
                        UpdateTietDaXep(sk)
                    End If

                    LoadLich()
                    Exit Sub


                ElseIf e.Column.FieldName = "Tiet" And String.IsNullOrEmpty(Tiet.ToString) Then
                    If Locked Then
                        Thongbao("Lịch học đã bị khóa. Vui lòng mở khóa để có thể thay đổi lịch học.", vbInformation, "Thông báo", ContentAlignment.MiddleCenter)

                        Exit Sub
                    End If

                    ' Same steps as clearing the weekday, logged as "Xóa tiết".
                    sk.Tiet = -1
                    sk.SetLichHoc()
                    mbllThoiKhoaBieu.bllSuKienTinChi.Update(sk, mNam_hoc)
                    sk2.Mo_ta_thay_doi = "Xóa tiết"
                    mListSuKienThayDoi.Add(sk2)

                    RemoveHandler grvSuKien.CellValueChanged, AddressOf crdSuKien_CellValueChanged
                    grvSuKien.SetFocusedRowCellValue("Tiet", String.Empty)
                    AddHandler grvSuKien.CellValueChanged, AddressOf crdSuKien_CellValueChanged

                    If IsNumeric(grvSuKien.GetFocusedDataRow().Item("So_tiet_da_xep")) Then
                        UpdateTietDaXep(sk)
                    End If

                    LoadLich()
                    Exit Sub
                ElseIf Not IsNothing(sk) And Not String.IsNullOrEmpty(Thu.ToString) And Not String.IsNullOrEmpty(Tiet.ToString) Then
                    ' Example: period text "4-6" gives 4 - 1 = 3 and weekday 3 gives 1, so index 0
                    ' is weekday 2.
                    Tiet = CDbl(Tiet.ToString.Split("-")(0)) - 1
                    Thu = Thu - 2
                    ' The previous weekday and period are kept so every "No" answer below can
                    ' restore the session, and the edited cell's old text, before leaving; a later
                    ' edit of the other column then does not save the declined value.
                    Dim threuat = sk.Thu
                    Dim ttietat = sk.Tiet
                    ' Rebuilds the old display text of the edited column. Weekday index 6 becomes
                    ' "CN" and others add 2; period index 3 with So_tiet 3 becomes "4-6"; a
                    ' negative index becomes empty.
                    Dim oGoc As Object = If(e.Column.FieldName = "Thu", If(threuat < 0, "", If(threuat = 6, "CN", CStr(threuat + 2))), If(ttietat < 0, "", (ttietat + 1) & "-" & (ttietat + So_tiet)))
                    ' The new values are set on the session before checking, because the clash
                    ' functions read them from sk.
                    sk.Thu = CInt(Thu)
                    sk.Tiet = CInt(Tiet)
                    Dim kq As String = String.Empty
                    ' Clashes within the current scope are checked first. At each clash, Yes moves
                    ' on to the next check and No restores and leaves.
                    kq = isTrungLichPhamViMessage(sk, CInt(Thu), CInt(Tiet))
                    If kq <> String.Empty Then
                        If DialogResult.No = MessageBox.Show(kq & ". Bạn có muốn tiếp tục ?", "Lưu ý", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) Then
                            sk.Thu = threuat
                            sk.Tiet = ttietat
                            grvSuKien.GetDataRow(e.RowHandle)(e.Column.FieldName) = oGoc
                            Exit Sub
                        End If
                    End If
                    ' The school-wide holiday check runs only when a weekday is set.
                    If sk.Thu >= 0 Then
                        If isTrungNgayNghi(sk, sk.Thu) Then
                            If DialogResult.No = MessageBox.Show("Lịch hiện tại trùng với lịch nghỉ toàn trường. Bạn có muốn tiếp tục ?", "Lưu ý", MessageBoxButtons.YesNo, MessageBoxIcon.Question) Then
                                sk.Thu = threuat
                                sk.Tiet = ttietat
                                grvSuKien.GetDataRow(e.RowHandle)(e.Column.FieldName) = oGoc
                                Exit Sub
                            End If
                        End If
                    End If
                    ' The room clash check needs a room and both weeks set; it uses the session's
                    ' current date range.
                    If sk.ID_phong > 0 And sk.Tu_tuan > 0 And sk.Den_tuan > 0 Then
                        kq = isTrungLichPhongHocMessage(sk, sk.ID_phong, CInt(Thu), CInt(Tiet),
                                                        sk.Tu_ngay, sk.Den_ngay)
                        If kq <> String.Empty Then
                            If DialogResult.No = MessageBox.Show(kq & ". Bạn có muốn tiếp tục ?", "Lưu ý", MessageBoxButtons.YesNo, MessageBoxIcon.Question) Then
                                sk.Thu = threuat
                                sk.Tiet = ttietat
                                grvSuKien.GetDataRow(e.RowHandle)(e.Column.FieldName) = oGoc
                                Exit Sub
                            End If
                        End If
                    End If

                    ' The teacher clash and teacher-campus checks run only when ID_cb holds a GUID
                    ' and both weeks are set; they are asked in that order.
                    If IsGuid(sk.ID_cb) And sk.Tu_tuan > 0 And sk.Den_tuan > 0 Then
                        kq = isTrungLichGiaoVienMessage(sk, sk.ID_cb, sk.Thu, sk.Tiet, sk.Tu_ngay, sk.Den_ngay)
                        If kq <> String.Empty Then
                            If DialogResult.No = MessageBox.Show(kq & ". Bạn có muốn tiếp tục ?", "Lưu ý", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) Then
                                sk.Thu = threuat
                                sk.Tiet = ttietat
                                grvSuKien.GetDataRow(e.RowHandle)(e.Column.FieldName) = oGoc
                                Exit Sub
                            End If
                        End If
                        kq = isKiemTraCoSoGiaoVienMessage(sk, sk.ID_cb, sk.Thu, sk.Tiet, sk.Tu_ngay, sk.Den_ngay)
                        If kq <> String.Empty Then
                            If DialogResult.No = MessageBox.Show(kq & ". Bạn có muốn tiếp tục ?", "Lưu ý", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) Then
                                sk.Thu = threuat
                                sk.Tiet = ttietat
                                grvSuKien.GetDataRow(e.RowHandle)(e.Column.FieldName) = oGoc
                                Exit Sub
                            End If
                        End If

                    End If
                    ' Set_Buoi_hoc receives the accepted weekday and period; after it, the
                    ' pre-change copy is logged as a weekday/period change.
                    Set_Buoi_hoc(sk, CInt(Thu), CInt(Tiet))
                    sk2.Mo_ta_thay_doi = "Thay đổi thứ tiết"
                    mListSuKienThayDoi.Add(sk2)
                    ' The scheduled-period count is refreshed here only when the session had no
                    ' weekday or no period before this edit.
                    If ttietat < 0 Or threuat < 0 Then
                        If IsNumeric(grvSuKien.GetFocusedDataRow().Item("So_tiet_da_xep")) Then
                            UpdateTietDaXep(sk)
                        End If
                    End If

                End If

            End If
            If loader And e.Column.FieldName = "Ghi_chu" Then
                Dim ID As Integer = grvSuKien.GetRowCellValue(e.RowHandle, "ID")
                Dim Ghi_chu As String = grvSuKien.GetRowCellValue(e.RowHandle, "Ghi_chu").ToString
                Dim rowHandle As Integer = grvSuKien.FocusedRowHandle
                Dim sk = (From x In mListSuKien Where x.ID = ID).FirstOrDefault
                If Not IsNothing(sk) Then
                    Dim sk2 As Bussines.Su_kienModel = sk.Copy
                    sk.Ghi_chu = Ghi_chu
                    ' Note changes are saved with UpdateVALLALIN and logged like the other edits.
                    mbllThoiKhoaBieu.bllSuKienTinChi.UpdateVALLALIN(sk, mNam_hoc)
                    sk2.Mo_ta_thay_doi = "Thay đổi từ ghi chú"
                    mListSuKienThayDoi.Add(sk2)
                    mID = ID
                    crdSuKien_FocusedRowChanged(Nothing, Nothing)
                End If

            End If


        Catch ex As Exception
            ' Any exception from the branches above is shown as a critical message; changes
            ' already made to the session object stay in memory.
            Thongbao(ex.Message, MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' Returns False as soon as an entry in mkhTuan matches both year and week, and True otherwise,
    ''' including when mkhTuan is empty. True therefore means "not in the plan".
    ''' </summary>
    Private Function CheckTuanThuTrongKeHoach(Nam As Integer, Tuan_thu As Integer) As Boolean
        For i As Integer = 0 To mkhTuan.Count - 1
            If mkhTuan.KeHoachTuan(i).Nam = Nam And mkhTuan.KeHoachTuan(i).Tuan_thu = Tuan_thu Then
                Return False
            End If
        Next
        Return True
    End Function

    ''' <summary>
    ''' Start date of the first plan entry matching the year and week. With no match the function
    ''' ends without Return, so VB gives the default Date value.
    ''' </summary>
    Private Function GetTuNgayKhTuan(Nam As Integer, Tuan_thu As Integer) As Date
        For i As Integer = 0 To mkhTuan.Count - 1
            If mkhTuan.KeHoachTuan(i).Nam = Nam And mkhTuan.KeHoachTuan(i).Tuan_thu = Tuan_thu Then
                Return mkhTuan.KeHoachTuan(i).Tu_ngay
            End If
        Next
    End Function

    ''' <summary>
    ''' Same lookup as GetTuNgayKhTuan, but returns the entry's end date.
    ''' </summary>
    Private Function GetDenNgayKhTuan(Nam As Integer, Tuan_thu As Integer) As Date
        For i As Integer = 0 To mkhTuan.Count - 1
            If mkhTuan.KeHoachTuan(i).Nam = Nam And mkhTuan.KeHoachTuan(i).Tuan_thu = Tuan_thu Then
                Return mkhTuan.KeHoachTuan(i).Den_ngay
            End If
        Next
    End Function

    ''' <summary>
    ''' Sets the new weeks and period count on the session, then checks for a teacher clash and then
    ''' a room clash using its existing dates. On a clash it restores the two week fields and
    ''' returns a message; otherwise it saves with Update and returns an empty string. When Locked,
    ''' it shows its own message and returns an empty string.
    ''' </summary>
    Private Function DoiTuan(ID As Integer, Tu_tuan As Integer, Den_tuan As Integer, So_tiet As Integer) As String
        Dim myID As Integer = ID
        If Locked Then
            Thongbao("Lịch học đã bị khóa, bạn chỉ có thể xếp giáo viên. Vui lòng mở khóa để có thể thay đổi lịch học.", vbInformation, "Thông báo", ContentAlignment.MiddleCenter)

            Return ""
        End If
        Dim sk0 = (From x In mListSuKien Where x.ID = myID).FirstOrDefault
        If Not IsNothing(sk0) Then
            Dim Tu_tuan_0 As Integer = sk0.Tu_tuan
            Dim Den_tuan_0 As Integer = sk0.Den_tuan

            sk0.Tu_tuan = Tu_tuan
            sk0.Den_tuan = Den_tuan
            sk0.Tu_tuan_trong_dot = Tu_tuan
            sk0.Den_tuan_trong_dot = Den_tuan

            sk0.So_tiet = So_tiet

            ' Tu_ngay and Den_ngay are not recomputed here, so the clash checks use the session's
            ' existing date range.
            If isTrungLichGiaoVien(sk0, sk0.Thu, sk0.Tiet, sk0.Tu_ngay, sk0.Den_ngay) Then
                sk0.Tu_tuan = Tu_tuan_0
                sk0.Den_tuan = Den_tuan_0
                Return "Giáo viên " & sk0.Ho_ten & " trùng lịch lớp khác từ tuần " & Tu_tuan & " đến tuần " & Den_tuan
            ElseIf isTrungLichPhongHoc(sk0, sk0.Thu, sk0.Tiet, sk0.Tu_ngay, sk0.Den_ngay) Then
                sk0.Tu_tuan = Tu_tuan_0
                sk0.Den_tuan = Den_tuan_0

                Return "Phòng học " & sk0.So_phong & " trùng lịch lớp khác từ tuần " & Tu_tuan & " đến tuần " & Den_tuan
            Else
                mbllThoiKhoaBieu.bllSuKienTinChi.Update(sk0, mNam_hoc)
            End If

        End If
        Return String.Empty
    End Function

    ''' <summary>
    ''' Returns an empty string when the change was saved. Otherwise it returns the message to show,
    ''' and the session's week, year, date and period-count fields are restored.
    ''' </summary>
    Private Function DoiTuan(ID As Integer, Tu_nam As Integer, Den_nam As Integer, Tu_tuan As Integer, Den_tuan As Integer, So_tiet As Integer) As String
        Dim myID As Integer = ID
        ' Locked and checked-in sessions are refused before anything on the session changes.
        If Locked Then
            Return "Lịch học đã bị khóa, bạn chỉ có thể xếp giáo viên. Vui lòng mở khóa để có thể thay đổi lịch học."
        End If
        If CheckNhatKyTheoDoiLop(myID) = False Then
            Return "Sự kiện này đã checkin trên cổng, bạn không thể chỉnh sửa nó nữa./."
        End If
        Dim sk0 = (From x In mListSuKien Where x.ID = myID).FirstOrDefault
        ' sk is the pre-change copy that is logged and recounted if the change is saved.
        Dim sk As Bussines.Su_kienModel = sk0.Copy
        If Not IsNothing(sk0) Then
            ' Dates come from the week plan: Tu_ngay is the start of the (Tu_nam, Tu_tuan) entry
            ' and Den_ngay is the end of the (Den_nam, Den_tuan) entry. For example, week 35 of
            ' one year to week 2 of the next spans both years.
            Dim Tu_ngay As Date = GetTuNgayKhTuan(Tu_nam, Tu_tuan)
            Dim Den_ngay As Date = GetDenNgayKhTuan(Den_nam, Den_tuan)
            Dim Tu_tuan_0 As Integer = sk0.Tu_tuan
            Dim Den_tuan_0 As Integer = sk0.Den_tuan
            Dim Tu_nam_0 As Integer = sk0.Tu_nam
            Dim Den_nam_0 As Integer = sk0.Den_nam
            Dim Tu_ngay_0 As Date = sk0.Tu_ngay
            Dim Den_ngay_0 As Date = sk0.Den_ngay
            Dim Tu_tuan_trong_dot_0 As Integer = sk0.Tu_tuan_trong_dot
            Dim Den_tuan_trong_dot_0 As Integer = sk0.Den_tuan_trong_dot
            Dim So_tiet_0 As Integer = sk0.So_tiet

            ' Every new value is written before checking, because the clash functions read the
            ' session and its new dates.
            sk0.Tu_tuan = Tu_tuan
            sk0.Den_tuan = Den_tuan
            sk0.Tu_nam = Tu_nam
            sk0.Den_nam = Den_nam
            sk0.Tu_tuan_trong_dot = Tu_tuan
            sk0.Den_tuan_trong_dot = Den_tuan

            sk0.Tu_ngay = Tu_ngay
            sk0.Den_ngay = Den_ngay
            sk0.So_tiet = So_tiet

            ' Teacher clash first, then room clash, then holiday. Here each one rejects the change
            ' outright, with no Yes/No, and restores all nine saved fields.
            If isTrungLichGiaoVien(sk0, sk0.Thu, sk0.Tiet, sk0.Tu_ngay, sk0.Den_ngay) Then
                sk0.Tu_tuan = Tu_tuan_0
                sk0.Den_tuan = Den_tuan_0
                sk0.Tu_nam = Tu_nam_0
                sk0.Den_nam = Den_nam_0

                sk0.Tu_ngay = Tu_ngay_0
                sk0.Den_ngay = Den_ngay_0
                sk0.Tu_tuan_trong_dot = Tu_tuan_trong_dot_0
                sk0.Den_tuan_trong_dot = Den_tuan_trong_dot_0
                sk0.So_tiet = So_tiet_0


                Return "Giáo viên " & sk0.Ho_ten & " trùng lịch lớp khác từ tuần " & Tu_tuan & " đến tuần " & Den_tuan
            ElseIf isTrungLichPhongHoc(sk0, sk0.Thu, sk0.Tiet, sk0.Tu_ngay, sk0.Den_ngay) Then
                sk0.Tu_tuan = Tu_tuan_0
                sk0.Den_tuan = Den_tuan_0
                sk0.Tu_nam = Tu_nam_0
                sk0.Den_nam = Den_nam_0
                sk0.Tu_ngay = Tu_ngay_0
                sk0.Den_ngay = Den_ngay_0
                sk0.Tu_tuan_trong_dot = Tu_tuan_trong_dot_0
                sk0.Den_tuan_trong_dot = Den_tuan_trong_dot_0
                sk0.So_tiet = So_tiet_0
                Return "Phòng học " & sk0.So_phong & " trùng lịch lớp khác từ tuần " & Tu_tuan & " đến tuần " & Den_tuan
            End If
            If sk0.Thu >= 0 Then
                If isTrungNgayNghi(sk0, sk0.Thu) Then
                    sk0.Tu_tuan = Tu_tuan_0
                    sk0.Den_tuan = Den_tuan_0
                    sk0.Tu_nam = Tu_nam_0
                    sk0.Den_nam = Den_nam_0
                    sk0.Tu_ngay = Tu_ngay_0
                    sk0.Den_ngay = Den_ngay_0
                    sk0.Tu_tuan_trong_dot = Tu_tuan_trong_dot_0
                    sk0.Den_tuan_trong_dot = Den_tuan_trong_dot_0
                    sk0.So_tiet = So_tiet_0
                    ' The message adds 2 back to the weekday index, so index 0 is reported as "thứ
                    ' 2".
                    Return $"Lịch thứ {sk0.Thu + 2} trùng với lịch nghỉ toàn trường"
                End If
            End If
            ' Saved with UpdateVALLALIN; the copy holding the old values is then logged and used
            ' to refresh the period count.
            mbllThoiKhoaBieu.bllSuKienTinChi.UpdateVALLALIN(sk0, mNam_hoc)
            sk.Mo_ta_thay_doi = "Thay đổi từ tuần, đến tuần"
            mListSuKienThayDoi.Add(sk)
            UpdateTietDaXep(sk)


        End If
        Return String.Empty
    End Function

    ''' <summary>
    ''' Loads the week plan for the years mTu_nam to mDen_nam, limited to the term's start and end
    ''' weeks. DefaultView.ToTable builds a new DataTable on each call, so the grid and both week
    ''' lookups each bind to their own copy.
    ''' </summary>
    Private Sub FillTuanThu()

        Dim mKH As New ESS.Bussines.KeHoachTuan_BLL

        mdtKeHoachTuan = mKH.Load_KeHoachTuan_List(mTu_nam, mDen_nam, Me.Tuan_bat_dau_ky, Me.Tuan_ket_thuc_ky)
        grcKeHoachTuan.DataSource = mdtKeHoachTuan.DefaultView.ToTable

        luTu_tuan.Properties.DataSource = mdtKeHoachTuan.DefaultView.ToTable
        luDen_tuan.Properties.DataSource = mdtKeHoachTuan.DefaultView.ToTable
    End Sub

    ''' <summary>
    ''' Week number of the date using the current culture's calendar, week rule and first day of
    ''' week, so the result depends on the machine's regional settings.
    ''' </summary>
    Public Function GetWeekOrderInYear(time As Date) As Integer
        Dim ci As System.Globalization.CultureInfo = System.Globalization.CultureInfo.CurrentCulture
        Dim cal As System.Globalization.Calendar = ci.Calendar
        Dim dfi As System.Globalization.DateTimeFormatInfo = ci.DateTimeFormat
        Return cal.GetWeekOfYear(time, dfi.CalendarWeekRule, dfi.FirstDayOfWeek)
    End Function

    ''' <summary>
    ''' Looks up the week number for a week-plan ID in mdtKeHoachTuan, which FillTuanThu must have
    ''' loaded first. It returns 0 when no row matches.
    ''' </summary>
    Public Function GetTuanThuByID_kh(ID_kh_tuan As Integer) As Integer
        Dim foundRows() As DataRow

        ' Define the filter expression.
        Dim expression As String
        expression = "ID_kh_tuan='" & ID_kh_tuan & "'"

        ' Use the Select method to find all rows matching the filter.
        foundRows = mdtKeHoachTuan.Select(expression)
        If foundRows.Length > 0 Then
            ' Only the first matching row is used; its Tuan_thu value is converted to Integer on
            ' return.
            Return foundRows(0)("Tuan_thu")
        Else
            Return 0
        End If

    End Function


    ''' <summary>
    ''' After a Yes, clones the session focused through mID as a new unscheduled session. Weekday
    ''' and period are set to -1, isXep to False and both weeks to 0. It is inserted, added to the
    ''' business layer's session list, and then the class list and schedule are reloaded.
    ''' </summary>
    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs)
        If DialogResult.Yes = MessageBox.Show("Bạn có muốn tạo thêm buổi học cho lớp tín chỉ này ?", "Lưu ý", MessageBoxButtons.YesNo, MessageBoxIcon.Information) Then
            Dim sk0 = (From x In mListSuKien Where x.ID = mID).FirstOrDefault
            Dim sk As Bussines.Su_kienModel = sk0.Copy
            sk.Thu = -1
            sk.Tiet = -1
            sk.isXep = False
            sk.Tu_tuan = 0
            sk.Den_tuan = 0
            ' Insert returns the ID the new session received, which replaces the ID copied from
            ' the source session.
            sk.ID = mbllThoiKhoaBieu.bllSuKienTinChi.Insert(sk)
            mbllThoiKhoaBieu.listSuKien.Add(sk)
            LoadLopTinChi()
            LoadLich()
        End If

    End Sub
End Class
