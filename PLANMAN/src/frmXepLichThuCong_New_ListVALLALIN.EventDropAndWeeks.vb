' Lets a user edit scheduled events in the grvSuKien grid, either by dragging a row from another
' table onto an event or by typing into its week cells. A dragged room row, staff row or week-plan
' row assigns a room, a teacher, or a new start or end week to the event under the cursor, after
' checking the lock, the edit permission and clash warnings. Every week change goes through
' DoiTuan, which writes new weeks and plan dates onto the matching model in mListSuKien and
' restores them on a teacher or room clash. Otherwise it saves through mbllThoiKhoaBieu and
' appends a Copy taken before the change to mListSuKienThayDoi. The shared loader flag keeps
' code-driven cell writes from re-entering the cell-change handler, and closing the form hands
' both edited lists back to mbllThoiKhoaBieu.
Imports DevExpress.XtraGrid.Views.Base
Imports ESS.Bussines
Imports ESS.Config

Partial Public Class frmXepLichThuCong_New_ListVALLALIN
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Acts only on DataRow payloads, and the kind of row is decided by its table's columns:
    ''' ID_phong means a room, ID_cb means a teacher, and Tuan_thu means a week from the week plan.
    ''' </summary>
    Private Sub grcSuKien_DragDrop(sender As Object, e As DragEventArgs) Handles grcSuKien.DragDrop
        If e.Data.GetDataPresent(GetType(DataRow)) = True Then
            ' Because the handler is wired to grcSuKien.DragDrop, sender is the grid receiving the
            ' drop, so despite the names destinationGrid holds the event grid's own DataTable.
            Dim sourceGrid As DevExpress.XtraGrid.GridControl = TryCast(sender, DevExpress.XtraGrid.GridControl)
            Dim destinationGrid As DataTable = TryCast(sourceGrid.DataSource, DataTable)
            Dim rowFrom As DataRow = TryCast(e.Data.GetData(GetType(DataRow)), DataRow)
            ' The name is lower-cased before matching, and only "grcsukien" is handled.
            Select Case sourceGrid.Name.ToLower()
                Case "grcsukien"
                    ' A row whose table is the event grid's own table is ignored, so dragging
                    ' events within the grid assigns nothing.
                    If rowFrom IsNot Nothing AndAlso destinationGrid IsNot Nothing AndAlso rowFrom.Table IsNot destinationGrid Then
                        ' e.X and e.Y are screen coordinates; PointToClient converts them so
                        ' CalcHitInfo returns the row, and later the column, under the cursor.
                        Dim hInfo As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo = grvSuKien.CalcHitInfo(sourceGrid.PointToClient(New Point(e.X, e.Y)))
                        Dim index As Integer = hInfo.RowHandle
                        Dim mID As Integer = CInt(grvSuKien.GetRowCellValue(index, "ID"))
                        Dim isLocked = CBool(grvSuKien.GetRowCellValue(index, "Locked"))
                        ' The lock test comes before the permission test, so a locked event shows
                        ' the lock message even to a user without edit rights.
                        If isLocked Then
                            MessageBox.Show("Sự kiện đang khóa, bạn không thể thay đổi", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            Exit Sub
                        End If
                        If mQuyen.Sua = False Then
                            Thongbao("Bạn chưa được phân quyền để thực hiện thao tác này", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                            Exit Sub
                        End If

                        ' Columns are tested in order, so a table carrying both ID_phong and ID_cb
                        ' is treated as a room list.
                        If rowFrom.Table.Columns.Contains("ID_phong") Then
                            ' These are form fields shared with the rest of the class, so a room
                            ' drop overwrites them with the target row's weeks and dates; the room
                            ' branch keeps the weeks as read from the grid.
                            mTu_tuan = CType(grvSuKien.GetRowCellValue(index, "Tu_tuan"), Integer)
                            mDen_tuan = CType(grvSuKien.GetRowCellValue(index, "Den_tuan"), Integer)
                            mTu_ngay = CType(grvSuKien.GetRowCellValue(index, "Tu_ngay"), Date)
                            mDen_ngay = CType(grvSuKien.GetRowCellValue(index, "Den_ngay"), Date)
                            If mID > 0 Then
                                ' The grid row and the model in mListSuKien are separate objects,
                                ' so the model is looked up by ID and the row handle is passed
                                ' along for the grid side.
                                Dim mSuKien = (From obj In mListSuKien Where obj.ID = mID).FirstOrDefault
                                Dim mSuKienThayDoi As Su_kienModel = mSuKien.Copy
                                If Not IsNothing(mSuKien) Then
                                    ' A clash only warns: answering Yes proceeds with the room
                                    ' anyway, answering No leaves both model and grid unchanged.
                                    Dim mThongBao As String = isTrungLichPhongHocMessage(mSuKien, CInt(rowFrom("ID_phong")), mSuKien.Thu, mSuKien.Tiet, mTu_ngay, mDen_ngay)
                                    If mThongBao <> "" Then
                                        If MessageBox.Show(mThongBao & ". Nhấn Yes nếu bạn vẫn muốn xếp phòng này!", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                                            Exit Sub
                                        End If
                                    End If
                                    ' The room is applied first; the Copy taken above is then
                                    ' tagged and appended to mListSuKienThayDoi as the change
                                    ' record.
                                    Set_phong_hoc(mSuKien, CInt(rowFrom("ID_phong")), rowFrom("So_phong").ToString, index)
                                    mSuKienThayDoi.Mo_ta_thay_doi = "Thay đổi phòng"
                                    mListSuKienThayDoi.Add(mSuKienThayDoi)
                                    colPhongHoc.BestFit()
                                    grvSuKien.FocusedColumn = colPhongHoc
                                End If
                            End If
                        ElseIf rowFrom.Table.Columns.Contains("ID_cb") Then
                            mTu_tuan = CType(grvSuKien.GetRowCellValue(index, "Tu_tuan"), Integer)
                            mDen_tuan = CType(grvSuKien.GetRowCellValue(index, "Den_tuan"), Integer)
                            mTu_ngay = CType(grvSuKien.GetRowCellValue(index, "Tu_ngay"), Date)
                            mDen_ngay = CType(grvSuKien.GetRowCellValue(index, "Den_ngay"), Date)

                            ' Unlike the room branch, the teacher branch converts both week
                            ' numbers with ConvertToTuanInDB before they stay in the shared
                            ' fields.
                            mTu_tuan = mbllThoiKhoaBieu.bllSuKienTinChi.ConvertToTuanInDB(mTu_tuan)
                            mDen_tuan = mbllThoiKhoaBieu.bllSuKienTinChi.ConvertToTuanInDB(mDen_tuan)

                            If mID > 0 Then
                                Dim mSuKien = (From obj In mListSuKien Where obj.ID = mID).FirstOrDefault
                                Dim mSuKienThayDoi As Su_kienModel = mSuKien.Copy
                                If Not IsNothing(mSuKien) Then
                                    ' Two confirmations run in order, the teacher clash check and
                                    ' then the campus check; No at either one exits before any
                                    ' change is made.
                                    Dim mThongBao As String = isTrungLichGiaoVienMessage(mSuKien, CStr(rowFrom("ID_cb")), mSuKien.Thu, mSuKien.Tiet, mTu_ngay, mDen_ngay)
                                    If mThongBao <> "" Then
                                        If MessageBox.Show(mThongBao & ". Nhấn Yes nếu bạn vẫn muốn xếp giáo viên này!", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                                            Exit Sub
                                        End If
                                    End If
                                    'kiem tra co so giao vien
                                    mThongBao = isKiemTraCoSoGiaoVienMessage(mSuKien, CStr(rowFrom("ID_cb")), mSuKien.Thu, mSuKien.Tiet, mTu_ngay, mDen_ngay)
                                    If mThongBao <> "" Then
                                        If MessageBox.Show(mThongBao, "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                                            Exit Sub
                                        End If
                                    End If

                                    Dim mLopTinChi = (From obj In mListLopTinChi Where obj.ID = mSuKien.ID_lop_tin_chi).FirstOrDefault

                                    ' In this branch the change record is appended before
                                    ' Set_giao_vien runs, the reverse of the room branch.
                                    mSuKienThayDoi.Mo_ta_thay_doi = "Thay đổi giáo viên"
                                    mListSuKienThayDoi.Add(mSuKienThayDoi)

                                    Set_giao_vien(mSuKien, CStr(rowFrom("ID_cb")), rowFrom("Ho_ten").ToString, rowFrom("Ma_cb").ToString, index)
                                End If
                            End If

                        ElseIf rowFrom.Table.Columns.Contains("Tuan_thu") Then 'set lai tu tuan den tuan
                            ' Cleared so the SetRowCellValue calls below do not trigger
                            ' crdSuKien_CellValueChanged and run DoiTuan a second time; it is set
                            ' back at the end of the branch.
                            loader = False
                            ' The column under the drop point decides which end of the range the
                            ' dropped week replaces; a drop on Tu_nam, Tu_tuan or Tu_ngay changes
                            ' the start.
                            If hInfo.Column IsNot Nothing AndAlso "Tu_nam,Tu_tuan,Tu_ngay".Split(","c).Contains(hInfo.Column.FieldName) Then
                                If mID > 0 Then
                                    Dim mSuKien3 = (From obj In mListSuKien Where obj.ID = mID).FirstOrDefault
                                    Dim mSuKienThayDoi3 As Su_kienModel = mSuKien3.Copy
                                    If Not IsNothing(mSuKien3) Then
                                        ' Only the start side comes from the dropped row. For an
                                        ' event running weeks 5 to 12 of year N, dropping a row
                                        ' with Nam N and Tuan_thu 7 calls DoiTuan(mID, N, N, 7,
                                        ' 12, So_tiet).
                                        Dim mThongBao As String = DoiTuan(mID, CInt(rowFrom("Nam")), mSuKien3.Den_nam, CInt(rowFrom("Tuan_thu")), mSuKien3.Den_tuan, mSuKien3.So_tiet)
                                        ' On a message the start cells are reset from the Copy
                                        ' taken before DoiTuan; on success they are set from the
                                        ' updated model, so the grid shows the start date that
                                        ' DoiTuan took from the week plan.
                                        If mID <= 0 Or mThongBao <> String.Empty Then
                                            MessageBox.Show(mThongBao)
                                            grvSuKien.SetRowCellValue(index, "Tu_nam", mSuKienThayDoi3.Tu_nam)
                                            grvSuKien.SetRowCellValue(index, "Tu_tuan", mSuKienThayDoi3.Tu_tuan)
                                            grvSuKien.SetRowCellValue(index, "Tu_ngay", mSuKienThayDoi3.Tu_ngay)
                                        Else
                                            grvSuKien.SetRowCellValue(index, "Tu_nam", mSuKien3.Tu_nam)
                                            grvSuKien.SetRowCellValue(index, "Tu_tuan", mSuKien3.Tu_tuan)
                                            grvSuKien.SetRowCellValue(index, "Tu_ngay", mSuKien3.Tu_ngay)
                                        End If
                                    End If
                                End If
                            ElseIf hInfo.Column IsNot Nothing AndAlso "Den_nam,Den_tuan,Den_ngay".Split(","c).Contains(hInfo.Column.FieldName) Then
                                ' Mirror of the start-side case: the dropped Nam and Tuan_thu
                                ' become the end year and end week while the start side is kept
                                ' from the model.
                                If mID > 0 Then
                                    Dim mSuKien3 = (From obj In mListSuKien Where obj.ID = mID).FirstOrDefault
                                    Dim mSuKienThayDoi3 As Su_kienModel = mSuKien3.Copy

                                    If Not IsNothing(mSuKien3) Then
                                        Dim mThongBao As String = DoiTuan(mID, mSuKien3.Tu_nam, CInt(rowFrom("Nam")), mSuKien3.Tu_tuan, CInt(rowFrom("Tuan_thu")), mSuKien3.So_tiet)
                                        If mID <= 0 Or mThongBao <> String.Empty Then
                                            MessageBox.Show(mThongBao)
                                            grvSuKien.SetRowCellValue(index, "Den_nam", mSuKienThayDoi3.Den_nam)
                                            grvSuKien.SetRowCellValue(index, "Den_tuan", mSuKienThayDoi3.Den_tuan)
                                            grvSuKien.SetRowCellValue(index, "Den_ngay", mSuKienThayDoi3.Den_ngay)
                                        Else
                                            grvSuKien.SetRowCellValue(index, "Den_nam", mSuKien3.Den_nam)
                                            grvSuKien.SetRowCellValue(index, "Den_tuan", mSuKien3.Den_tuan)
                                            grvSuKien.SetRowCellValue(index, "Den_ngay", mSuKien3.Den_ngay)
                                        End If
                                    End If
                                End If
                            Else
                                ' A week row dropped on any other column, or outside a column,
                                ' changes nothing.
                                MessageBox.Show("Bạn kéo sai cột", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            End If
                            loader = True
                        End If
                    End If
            End Select
        End If
    End Sub

    Private Sub frmXepLichThuCong_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Hands the edited in-memory lists back to the business object so its state reflects the
        ' changes made in this form.
        mbllThoiKhoaBieu.listSuKien = mListSuKien
        mbllThoiKhoaBieu.bllLopTinChi.GetSetListLopTinChi = mListLopTinChi
    End Sub

    Private Sub crdSuKien_CellValueChanged(sender As Object, e As CellValueChangedEventArgs) Handles grvSuKien.CellValueChanged
        Try
            ' Only Tu_tuan, Den_tuan and So_tiet edits are handled, and only while loader is True,
            ' which is how code-driven cell writes are filtered out.
            If loader And (e.Column.FieldName = "Tu_tuan" Or e.Column.FieldName = "Den_tuan" Or _
                         e.Column.FieldName = "So_tiet") Then

                Dim mID As Integer

                Dim mTu_tuan, mDen_tuan As Integer
                Dim mTu_nam, mDen_nam As Integer

                Dim mThongBao As String

                ' The whole row is read, so a single edited cell is combined with the row's other
                ' current values into a full range for DoiTuan.
                mTu_tuan = CType(grvSuKien.GetRowCellValue(e.RowHandle, "Tu_tuan"), Integer)
                mDen_tuan = CType(grvSuKien.GetRowCellValue(e.RowHandle, "Den_tuan"), Integer)
                mTu_nam = CType(grvSuKien.GetRowCellValue(e.RowHandle, "Tu_nam"), Integer)
                mDen_nam = CType(grvSuKien.GetRowCellValue(e.RowHandle, "Den_nam"), Integer)
                Dim mso_tiet As Integer = CType(grvSuKien.GetRowCellValue(e.RowHandle, "So_tiet"), Integer)

                mID = CType(grvSuKien.GetRowCellValue(e.RowHandle, "ID"), Integer)

                Dim mFoucsed As Integer = grvSuKien.FocusedRowHandle

                Dim mSuKien = (From obj In mListSuKien Where obj.ID = mID).FirstOrDefault
                ' Taken from the model before DoiTuan runs. DoiTuan puts the model back itself on
                ' a clash, but the grid cell already holds the user's edit, so these values are
                ' what gets written back to the row.
                Dim mTuTuan_bk As Integer = mSuKien.Tu_tuan
                Dim mDenTuan_bk As Integer = mSuKien.Den_tuan
                Dim mTuNam_bk As Integer = mSuKien.Tu_nam
                Dim mDenNam_bk As Integer = mSuKien.Den_nam
                Dim mTuNgay_bk As Date = mSuKien.Tu_ngay
                Dim mDenNgay_bk As Date = mSuKien.Den_ngay
                Dim mTuTuantrongdot_bk As Integer = mSuKien.Tu_tuan_trong_dot
                Dim mDenTuantrongdot_bk As Integer = mSuKien.Den_tuan_trong_dot
                Dim mSotiet_bk As Integer = mSuKien.So_tiet

                ' CheckTuanThuTrongKeHoach returns True when the week is not in the plan, so True
                ' here means the value is invalid.
                If CheckTuanThuTrongKeHoach(mTu_nam, mTu_tuan) Then
                    MessageBox.Show("Giá trị từ tuần " & mTu_tuan & " không hợp lệ")
                Else
                    If CheckTuanThuTrongKeHoach(mDen_nam, mDen_tuan) Then
                        MessageBox.Show("Giá trị đến tuần " & mDen_tuan & " không hợp lệ")
                    Else
                        mThongBao = DoiTuan(mID, mTu_nam, mDen_nam, mTu_tuan, mDen_tuan, mso_tiet)
                        ' Every failure path falls through to the restore block below; only a
                        ' successful DoiTuan jumps to thoat and keeps the edit.
                        If mID <= 0 Or mThongBao <> String.Empty Then
                            MessageBox.Show(mThongBao)
                        Else
                            GoTo thoat
                        End If
                    End If
                End If

                ' Cleared so the seven restoring writes below do not re-enter this handler.
                loader = False
                grvSuKien.SetRowCellValue(e.RowHandle, "Tu_nam", mTuNam_bk)
                grvSuKien.SetRowCellValue(e.RowHandle, "Den_nam", mDenNam_bk)
                grvSuKien.SetRowCellValue(e.RowHandle, "Tu_tuan", mTuTuan_bk)
                grvSuKien.SetRowCellValue(e.RowHandle, "Den_tuan", mDenTuan_bk)
                grvSuKien.SetRowCellValue(e.RowHandle, "Tu_ngay", mTuNgay_bk)
                grvSuKien.SetRowCellValue(e.RowHandle, "Den_ngay", mDenNgay_bk)
                grvSuKien.SetRowCellValue(e.RowHandle, "So_tiet", mSotiet_bk)

                loader = True
                ' Both paths refresh the scheduled-period count from the model; on success DoiTuan
                ' has already called UpdateTietDaXep once with its change record.
                UpdateTietDaXep(mSuKien)
                GoTo done
thoat:
                UpdateTietDaXep(mSuKien)
done:
                ' The local mID hides the form field of the same name, hence Me.; the field is set
                ' before the focused-row handler is rerun with no sender or arguments.
                Me.mID = mID
                crdSuKien_FocusedRowChanged(Nothing, Nothing)
            End If
        Catch ex As Exception
            ' Restores the flag in case the exception was thrown between clearing and resetting
            ' loader, which would otherwise leave every later cell edit ignored.
            loader = True
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' Linear scan of mkhTuan for a matching year and week; returns True only when nothing matches,
    ''' i.e. True means the week is not in the plan.
    ''' </summary>
    Private Function CheckTuanThuTrongKeHoach(ByVal Nam As Integer, ByVal Tuan_thu As Integer) As Boolean
        For index = 0 To mkhTuan.Count - 1
            If mkhTuan.KeHoachTuan(index).Nam = Nam And mkhTuan.KeHoachTuan(index).Tuan_thu = Tuan_thu Then
                Return False
            End If
        Next
        Return True
    End Function
    ''' <summary>
    ''' Returns the plan week's start date, or Nothing, which for Date is the default value, when
    ''' the year and week are not in the plan.
    ''' </summary>
    Private Function GetTuNgayKhTuan(ByVal Nam As Integer, ByVal Tuan_thu As Integer) As Date
        For index = 0 To mkhTuan.Count - 1
            If mkhTuan.KeHoachTuan(index).Nam = Nam And mkhTuan.KeHoachTuan(index).Tuan_thu = Tuan_thu Then
                Return mkhTuan.KeHoachTuan(index).Tu_ngay
            End If
        Next
        Return Nothing
    End Function
    ''' <summary>
    ''' Same search as GetTuNgayKhTuan but returns the plan week's end date.
    ''' </summary>
    Private Function GetDenNgayKhTuan(ByVal Nam As Integer, ByVal Tuan_thu As Integer) As Date
        For index = 0 To mkhTuan.Count - 1
            If mkhTuan.KeHoachTuan(index).Nam = Nam And mkhTuan.KeHoachTuan(index).Tuan_thu = Tuan_thu Then
                Return mkhTuan.KeHoachTuan(index).Den_ngay
            End If
        Next
        Return Nothing
    End Function


    'theo tuần thực tế (kế hoạch tuần)
    Private Function DoiTuan(ByVal ID As Integer, ByVal Tu_tuan As Integer, ByVal Den_tuan As Integer, _
                             ByVal So_tiet As Integer) As String

        ' Week-only form: years and dates are left as they are, so the clash checks use the
        ' model's existing dates. On a lock it shows the notice itself and returns an empty
        ' string; it saves with Update rather than UpdateVALLALIN.
        If Locked = True Then
            Thongbao("Lịch học đã bị khóa, bạn chỉ có thể xếp giáo viên. Vui lòng mở khóa để có thể thay đổi lịch học.", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Return ""
        End If
        Dim mSuKien = (From obj In mListSuKien Where obj.ID = ID).FirstOrDefault
        If Not IsNothing(mSuKien) Then
            Dim Old_Tu_tuan As Integer = mSuKien.Tu_tuan
            Dim Old_Den_tuan As Integer = mSuKien.Den_tuan

            mSuKien.Tu_tuan = Tu_tuan
            mSuKien.Den_tuan = Den_tuan

            mSuKien.Tu_tuan_trong_dot = Tu_tuan
            mSuKien.Den_tuan_trong_dot = Den_tuan

            mSuKien.So_tiet = So_tiet

            If isTrungLichGiaoVien(mSuKien, mSuKien.Thu, mSuKien.Tiet, mSuKien.Tu_ngay, mSuKien.Den_ngay) Then
                mSuKien.Tu_tuan = Old_Tu_tuan
                mSuKien.Den_tuan = Old_Den_tuan
                Return "Giáo viên " & mSuKien.Ho_ten & " trùng lịch lớp khác từ tuần " & Tu_tuan & " đến tuần " & mSuKien.Den_tuan
            End If
            If isTrungLichPhongHoc(mSuKien, mSuKien.Thu, mSuKien.Tiet, mSuKien.Tu_ngay, mSuKien.Den_ngay) Then
                mSuKien.Tu_tuan = Old_Tu_tuan
                mSuKien.Den_tuan = Old_Den_tuan
                Return "Phòng học " & mSuKien.So_phong & " trùng lịch lớp khác từ tuần " & Tu_tuan & " đến tuần " & mSuKien.Den_tuan
            End If


            mbllThoiKhoaBieu.bllSuKienTinChi.Update(mSuKien, mNam_hoc)
        End If
        Return String.Empty

    End Function

    'theo năm, tuần thực tế (kế hoạch tuần)
    Private Function DoiTuan(ByVal ID As Integer, ByVal Tu_nam As Integer, ByVal Den_nam As Integer, _
                             ByVal Tu_tuan As Integer, ByVal Den_tuan As Integer, _
                            ByVal So_tiet As Integer) As String

        ' Unlike the week-only form, a lock is returned as the message text, so callers show it
        ' and reset the grid themselves.
        If Locked = True Then
            Return "Lịch học đã bị khóa, bạn chỉ có thể xếp giáo viên. Vui lòng mở khóa để có thể thay đổi lịch học."
        End If
        Dim mSuKienThayDoi As Su_kienModel

        Dim mSuKien = (From obj In mListSuKien Where obj.ID = ID).FirstOrDefault
        ' Taken before any field changes; this object is what lands in mListSuKienThayDoi and is
        ' passed to UpdateTietDaXep.
        mSuKienThayDoi = mSuKien.Copy
        If Not IsNothing(mSuKien) Then
            ' Dates come from the week plan: the start date of the start week and the end date of
            ' the end week. For weeks 7 to 12 of year N the range runs from the first day of plan
            ' week 7 to the last day of plan week 12.
            Dim mTu_ngay As Date = GetTuNgayKhTuan(Tu_nam, Tu_tuan)
            Dim mDen_ngay As Date = GetDenNgayKhTuan(Den_nam, Den_tuan)

            ' All nine fields are saved so either clash branch can put the model back exactly as
            ' it was.
            Dim Old_Tu_tuan As Integer = mSuKien.Tu_tuan
            Dim Old_Den_tuan As Integer = mSuKien.Den_tuan
            Dim Old_Tu_nam As Integer = mSuKien.Tu_nam
            Dim Old_Den_nam As Integer = mSuKien.Den_nam
            Dim Old_Tu_ngay As Date = mSuKien.Tu_ngay
            Dim Old_Den_ngay As Date = mSuKien.Den_ngay
            Dim Old_Tu_tuan_trong_dot As Integer = mSuKien.Tu_tuan_trong_dot
            Dim Old_Den_tuan_trong_dot As Integer = mSuKien.Den_tuan_trong_dot
            Dim Old_So_tiet As Integer = mSuKien.So_tiet

            mSuKien.Tu_tuan = Tu_tuan
            mSuKien.Den_tuan = Den_tuan
            mSuKien.Tu_nam = Tu_nam
            mSuKien.Den_nam = Den_nam

            ' The in-term week numbers are set to the same values as the plan weeks.
            mSuKien.Tu_tuan_trong_dot = Tu_tuan
            mSuKien.Den_tuan_trong_dot = Den_tuan


            mSuKien.Tu_ngay = mTu_ngay
            mSuKien.Den_ngay = mDen_ngay

            mSuKien.So_tiet = So_tiet

            ' The clash checks read the new dates just written to the model; the teacher check
            ' runs first, and the first clash found returns its message with nothing saved.
            If isTrungLichGiaoVien(mSuKien, mSuKien.Thu, mSuKien.Tiet, mSuKien.Tu_ngay, mSuKien.Den_ngay) Then
                mSuKien.Tu_tuan = Old_Tu_tuan
                mSuKien.Den_tuan = Old_Den_tuan
                mSuKien.Tu_nam = Old_Tu_nam
                mSuKien.Den_nam = Old_Den_nam
                mSuKien.Tu_ngay = Old_Tu_ngay
                mSuKien.Den_ngay = Old_Den_ngay
                mSuKien.Tu_tuan_trong_dot = Old_Tu_tuan_trong_dot
                mSuKien.Den_tuan_trong_dot = Old_Den_tuan_trong_dot
                mSuKien.So_tiet = Old_So_tiet
                Return "Giáo viên " & mSuKien.Ho_ten & " trùng lịch lớp khác từ tuần " & Tu_tuan & " đến tuần " & Den_tuan
            End If
            If isTrungLichPhongHoc(mSuKien, mSuKien.Thu, mSuKien.Tiet, mSuKien.Tu_ngay, mSuKien.Den_ngay) Then
                mSuKien.Tu_tuan = Old_Tu_tuan
                mSuKien.Den_tuan = Old_Den_tuan
                mSuKien.Tu_nam = Old_Tu_nam
                mSuKien.Den_nam = Old_Den_nam
                mSuKien.Tu_ngay = Old_Tu_ngay
                mSuKien.Den_ngay = Old_Den_ngay
                mSuKien.Tu_tuan_trong_dot = Old_Tu_tuan_trong_dot
                mSuKien.Den_tuan_trong_dot = Old_Den_tuan_trong_dot
                mSuKien.So_tiet = Old_So_tiet

                Return "Phòng học " & mSuKien.So_phong & " trùng lịch lớp khác từ tuần " & Tu_tuan & " đến tuần " & Den_tuan
            End If
            ' The model is saved only after both checks pass; the change record is then tagged,
            ' appended and used to update the scheduled-period count.
            mbllThoiKhoaBieu.bllSuKienTinChi.UpdateVALLALIN(mSuKien, mNam_hoc)
            mSuKienThayDoi.Mo_ta_thay_doi = "Thay đổi từ tuần, đến tuần"
            mListSuKienThayDoi.Add(mSuKienThayDoi)
            UpdateTietDaXep(mSuKienThayDoi)
        End If
        Return String.Empty
    End Function

    Private Sub FillTuanThu()
        Dim mbllKeHoachTuan As New KeHoachTuan_BLL
        ' Loads the week plan for the form's year range and term start and end weeks; the combo
        ' binds ID_kh_tuan as value and Hien_thi as text.
        mdtKeHoachTuan = mbllKeHoachTuan.Load_KeHoachTuan_List(mTu_nam, mDen_nam, Tuan_bat_dau_ky, Tuan_ket_thuc_ky)
        FillCombo(cmbTuanHienTai, mdtKeHoachTuan, "ID_kh_tuan", "Hien_thi")
        cmbTuanHienTai.SelectedValue = mID_kh_tuan
        ' The grid receives DefaultView.ToTable, a separate table, so it is not bound to the same
        ' DataTable as the combo.
        grcKeHoachTuan.DataSource = mdtKeHoachTuan.DefaultView.ToTable
    End Sub

    Public Function GetWeekOrderInYear(ByVal time As Date) As Integer
        Dim cul = Globalization.CultureInfo.CurrentCulture
        ' Uses the current culture's calendar, week rule and first day of week, so the same date
        ' can give a different number under other regional settings.
        Return cul.Calendar.GetWeekOfYear(time, cul.DateTimeFormat.CalendarWeekRule, cul.DateTimeFormat.FirstDayOfWeek)
    End Function

    Public Function GetTuanThuByID_kh(ByVal ID_kh_tuan As Integer) As Integer
        ' The ID is inserted into a DataTable.Select filter string and Select runs twice; with no
        ' match, Nothing returns 0 for Integer.
        If mdtKeHoachTuan.Select("ID_kh_tuan='" & ID_kh_tuan & "'").Length > 0 Then
            Return CType(mdtKeHoachTuan.Select("ID_kh_tuan='" & ID_kh_tuan & "'")(0)("Tuan_thu"), Integer)
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Returns the week number unchanged.
    ''' </summary>
    Public Function ConvertTuanThu_OISP_ToNamViet(ByVal Tuan_thu As Integer) As Integer
        Return Tuan_thu
    End Function

    ''' <summary>
    ''' Returns the week number unchanged.
    ''' </summary>
    Public Function ConvertTuanThu_NamViet_ToOISP(ByVal Tuan_thu As Integer) As Integer
        Return Tuan_thu
    End Function
    Private Sub cmbTuanHienTai_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbTuanHienTai.SelectedIndexChanged
        Try
            ' While loader is True, a new selection reloads both the teacher and the room
            ' schedules for the plan week's Tuan_thu; any exception is swallowed without a
            ' message.
            If loader Then
                LoadLichGiaoVien(GetTuanThuByID_kh(CInt(cmbTuanHienTai.SelectedValue)), CStr(0))
                LoadLichPhongHoc(GetTuanThuByID_kh(CInt(cmbTuanHienTai.SelectedValue)), 0)
            End If
        Catch ex As Exception
        End Try
    End Sub

End Class
