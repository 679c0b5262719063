' Lets the user edit a timetable by hand: a row dragged from another grid onto the event grid
' assigns a room, a lecturer, or a start or end week to the event under the cursor, and edits to
' the week or period cells are checked and applied. Both paths find the event in mListSuKien by
' ID, refuse locked or checked-in events, run the lecturer and room clash checks, and add a copy
' of the event to mListSuKienThayDoi with a change description. The shared loader flag turns off
' the CellValueChanged logic while code writes grid cells, so rollbacks and drop updates do not
' start validation again. Plan weeks come from mkhTuan, and on close the edited lists are handed
' back to mbllThoiKhoaBieu.
Imports System.Globalization
Imports ESS.Bussines
Imports ESS.Business
Imports ESS.Objects

Partial Public Class lorlaVia_XepThoiKhoaBieuThuCong
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Acts only when the drag payload is a DataRow. The columns of the dropped row's table choose
    ''' the action: ID_phong assigns a room, ID_cb assigns a lecturer, and Tuan_thu sets a start or
    ''' end week, depending on the column dropped on.
    ''' </summary>
    Private Sub grcSuKien_DragDrop(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles grcSuKien.DragDrop
        If e.Data.GetDataPresent(GetType(DataRow)) Then
            Dim c_crd As DevExpress.XtraGrid.GridControl = TryCast(sender, DevExpress.XtraGrid.GridControl)
            Dim tb_crd = TryCast(c_crd.DataSource, DataTable)
            Dim dr As DataRow = TryCast(e.Data.GetData(GetType(DataRow)), DataRow)

            ' Only the grid named grcsukien is handled; any other sender leaves through Case Else
            ' without doing anything.
            Select Case c_crd.Name.ToLower
                Case "grcsukien"
                    ' Requiring dr.Table to differ from the grid's own DataTable ignores rows
                    ' dragged inside the event grid itself.
                    If dr IsNot Nothing AndAlso tb_crd IsNot Nothing AndAlso dr.Table IsNot tb_crd Then
                        ' Drop coordinates come in screen space, so they are converted to grid
                        ' client space before the hit test finds the row and column under the
                        ' pointer.
                        Dim hitInfo As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo = grvSuKien.CalcHitInfo(c_crd.PointToClient(New Point(e.X, e.Y)))
                        Dim row_handle As Integer = hitInfo.RowHandle
                        Dim ID_su_kien As Integer = grvSuKien.GetRowCellValue(row_handle, "ID")
                        Dim v_locked As Boolean = grvSuKien.GetRowCellValue(row_handle, "Locked")
                        ' The checks run in this order, each showing its own message and leaving
                        ' before anything changes: locked row, check-in status, then edit
                        ' permission.
                        If v_locked Then
                            MessageBox.Show("Sự kiện đang khóa, bạn không thể thay đổi", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            Exit Sub
                        End If

                        If mdlCommon.CheckNhatKyTheoDoiLop(ID_su_kien) = False Then
                            MessageBox.Show("Sự kiện này đã checkin trên cổng, bạn không thể chỉnh sửa nó nữa./.", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            Exit Sub
                        End If
                        If mQuyen.Sua = False Then
                            Thongbao("Bạn chưa được phân quyền để thực hiện thao tác này", vbOKOnly + vbInformation, "Thông báo")
                            Exit Sub
                        End If
                        ' The row's date range is stored in the shared mTu_ngay/mDen_ngay fields
                        ' and also passed to the room clash check.
                        If dr.Table.Columns.Contains("ID_phong") Then
                            mTu_tuan = grvSuKien.GetRowCellValue(row_handle, "Tu_tuan")
                            mDen_tuan = grvSuKien.GetRowCellValue(row_handle, "Den_tuan")
                            mTu_ngay = grvSuKien.GetRowCellValue(row_handle, "Tu_ngay")
                            mDen_ngay = grvSuKien.GetRowCellValue(row_handle, "Den_ngay")
                            If ID_su_kien > 0 Then
                                Dim sk_thay_doi As Su_kienModel = mListSuKien.Where(Function(x) x.ID = ID_su_kien).FirstOrDefault
                                If Not IsNothing(sk_thay_doi) Then
                                    Dim sk_row_thay_doi As Su_kienModel = sk_thay_doi.Copy
                                    'xep phong hoc
                                    Dim lchao As String = isTrungLichPhongHocMessage(sk_thay_doi, dr("ID_phong"), sk_thay_doi.Thu, sk_thay_doi.Tiet, mTu_ngay, mDen_ngay)
                                    If lchao <> "" Then
                                        If MessageBox.Show(lchao + ". Nhấn Yes nếu bạn vẫn muốn xếp phòng này!", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Exit Sub
                                    End If


                                    ' The copy was taken before Set_phong_hoc runs, and that copy
                                    ' is what goes into the change list labelled as a room change.
                                    Set_phong_hoc(sk_thay_doi, dr("ID_phong"), dr("So_phong").ToString, row_handle)

                                    sk_row_thay_doi.Mo_ta_thay_doi = "Thay đổi phòng"
                                    mListSuKienThayDoi.Add(sk_row_thay_doi)

                                    ' Resizes the room column to fit the new text and focuses it
                                    ' so the result is visible.
                                    colPhongHoc.BestFit()

                                    Me.grvSuKien.FocusedColumn = colPhongHoc
                                End If
                            End If

                        ElseIf dr.Table.Columns.Contains("ID_cb") Then
                            mTu_tuan = grvSuKien.GetRowCellValue(row_handle, "Tu_tuan")
                            mDen_tuan = grvSuKien.GetRowCellValue(row_handle, "Den_tuan")
                            mTu_ngay = grvSuKien.GetRowCellValue(row_handle, "Tu_ngay")
                            mDen_ngay = grvSuKien.GetRowCellValue(row_handle, "Den_ngay")
                            ' xep giang vien
                            mTu_tuan = mbllThoiKhoaBieu.bllSuKienTinChi.ConvertToTuanInDB(mTu_tuan)
                            mDen_tuan = mbllThoiKhoaBieu.bllSuKienTinChi.ConvertToTuanInDB(mDen_tuan)

                            If ID_su_kien > 0 Then
                                Dim sk_thay_doi As Su_kienModel = mListSuKien.Where(Function(x) x.ID = ID_su_kien).FirstOrDefault
                                If Not IsNothing(sk_thay_doi) Then
                                    Dim sk_row_thay_doi As Su_kienModel = sk_thay_doi.Copy
                                    'xep giao vien

                                    Dim lchao As String = isTrungLichGiaoVienMessage(sk_thay_doi, dr("ID_cb"), sk_thay_doi.Thu, sk_thay_doi.Tiet, mTu_ngay, mDen_ngay)
                                    If lchao <> "" Then
                                        If MessageBox.Show(lchao + ". Nhấn Yes nếu bạn vẫn muốn xếp giáo viên này!", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Exit Sub
                                    End If
                                    ' A second check whose message is shown unchanged; Yes
                                    ' continues and No cancels, like the clash prompt above.
                                    lchao = isKiemTraCoSoGiaoVienMessage(sk_thay_doi, dr("ID_cb"), sk_thay_doi.Thu, sk_thay_doi.Tiet, mTu_ngay, mDen_ngay)
                                    If lchao <> "" Then
                                        If MessageBox.Show(lchao, "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Exit Sub
                                    End If

                                    Dim lt_thay_doi As LopTinChiModel = mListLopTinChi.Where(Function(x) x.ID_lop = sk_thay_doi.ID_lop).FirstOrDefault

                                    ' Here the copy is added to the change list before
                                    ' Set_giao_vien runs, while the room branch adds it after
                                    ' Set_phong_hoc.
                                    sk_row_thay_doi.Mo_ta_thay_doi = "Thay đổi giáo viên"
                                    mListSuKienThayDoi.Add(sk_row_thay_doi)

                                    Set_giao_vien(sk_thay_doi, dr("ID_cb"), dr("Ho_ten").ToString, dr("Ma_cb").ToString, row_handle)

                                End If
                            End If
                        ElseIf dr.Table.Columns.Contains("Tuan_thu") Then
                            ' Turns off CellValueChanged handling while this branch writes the
                            ' week cells itself; it is turned back on after the branch.
                            loader = False
                            ' The target column decides which end of the range changes. Tu_*
                            ' columns set a new start and keep the event's end, and Den_* columns
                            ' set a new end and keep its start.
                            If hitInfo.Column IsNot Nothing AndAlso "Tu_nam,Tu_tuan,Tu_ngay".Split(",").Contains(hitInfo.Column.FieldName) Then
                                If ID_su_kien > 0 Then
                                    Dim sk_thay_doi As Su_kienModel = mListSuKien.Where(Function(x) x.ID = ID_su_kien).FirstOrDefault
                                    If Not IsNothing(sk_thay_doi) Then
                                        Dim sk_add As Su_kienModel = sk_thay_doi.Copy
                                        ' Example: dropping plan week 10 of year N onto Tu_tuan
                                        ' for an event that ends in week 15 calls DoiTuan(ID, N,
                                        ' Den_nam, 10, 15, So_tiet).
                                        Dim str_tb As String = DoiTuan(ID_su_kien, dr("Nam"), sk_thay_doi.Den_nam, dr("Tuan_thu"), sk_thay_doi.Den_tuan, sk_thay_doi.So_tiet)
                                        ' On failure, the cells are restored from sk_add, which
                                        ' was copied before DoiTuan. On success, they are
                                        ' refreshed from sk_thay_doi, which DoiTuan updated in
                                        ' place along with the computed dates.
                                        If ID_su_kien <= 0 Or str_tb <> String.Empty Then
                                            MessageBox.Show(str_tb)
                                            grvSuKien.SetRowCellValue(row_handle, "Tu_nam", sk_add.Tu_nam)
                                            grvSuKien.SetRowCellValue(row_handle, "Tu_tuan", sk_add.Tu_tuan)
                                            grvSuKien.SetRowCellValue(row_handle, "Tu_ngay", sk_add.Tu_ngay)
                                        Else
                                            grvSuKien.SetRowCellValue(row_handle, "Tu_nam", sk_thay_doi.Tu_nam)
                                            grvSuKien.SetRowCellValue(row_handle, "Tu_tuan", sk_thay_doi.Tu_tuan)
                                            grvSuKien.SetRowCellValue(row_handle, "Tu_ngay", sk_thay_doi.Tu_ngay)
                                        End If
                                    End If
                                End If
                            ElseIf hitInfo.Column IsNot Nothing AndAlso "Den_nam,Den_tuan,Den_ngay".Split(",").Contains(hitInfo.Column.FieldName) Then
                                If ID_su_kien > 0 Then
                                    Dim sk_thay_doi As Su_kienModel = mListSuKien.Where(Function(x) x.ID = ID_su_kien).FirstOrDefault
                                    If Not IsNothing(sk_thay_doi) Then
                                        Dim sk_add As Su_kienModel = sk_thay_doi.Copy
                                        Dim str_tb As String = DoiTuan(ID_su_kien, sk_thay_doi.Tu_nam, dr("Nam"), sk_thay_doi.Tu_tuan, dr("Tuan_thu"), sk_thay_doi.So_tiet)
                                        If ID_su_kien <= 0 Or str_tb <> String.Empty Then
                                            MessageBox.Show(str_tb)
                                            grvSuKien.SetRowCellValue(row_handle, "Den_nam", sk_add.Den_nam)
                                            grvSuKien.SetRowCellValue(row_handle, "Den_tuan", sk_add.Den_tuan)
                                            grvSuKien.SetRowCellValue(row_handle, "Den_ngay", sk_add.Den_ngay)
                                        Else
                                            grvSuKien.SetRowCellValue(row_handle, "Den_nam", sk_thay_doi.Den_nam)
                                            grvSuKien.SetRowCellValue(row_handle, "Den_tuan", sk_thay_doi.Den_tuan)
                                            grvSuKien.SetRowCellValue(row_handle, "Den_ngay", sk_thay_doi.Den_ngay)
                                        End If
                                    End If
                                End If
                            Else
                                ' Drops on any column other than the six week, year and date
                                ' columns change nothing and only show this message.
                                MessageBox.Show("Bạn kéo sai cột", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            End If
                            loader = True
                        End If

                    End If
                Case Else
                    Exit Sub
            End Select
        End If

    End Sub


    ''' <summary>
    ''' Writes the edited event and class lists back to the shared business object, so whatever
    ''' opened the form sees the changes.
    ''' </summary>
    Private Sub frmXepLichThuCong_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        mbllThoiKhoaBieu.listSuKien = mListSuKien
        mbllThoiKhoaBieu.bllLopTinChi.GetSetListLopTinChi = mListLopTinChi
    End Sub

    ''' <summary>
    ''' Runs only when loader is True and the edited column is Tu_tuan, Den_tuan or So_tiet. The
    ''' handler reads the whole row, checks both weeks against the plan, then applies the change
    ''' through DoiTuan or rolls the row back.
    ''' </summary>
    Private Sub crdSuKien_CellValueChanged(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles grvSuKien.CellValueChanged
        Try
            If loader And (e.Column.FieldName = "Tu_tuan" Or e.Column.FieldName = "Den_tuan" Or e.Column.FieldName = "So_tiet") Then
                Dim tu_tuan As Integer = grvSuKien.GetRowCellValue(e.RowHandle, "Tu_tuan")
                Dim den_tuan As Integer = grvSuKien.GetRowCellValue(e.RowHandle, "Den_tuan")
                Dim v_tu_nam As Integer = grvSuKien.GetRowCellValue(e.RowHandle, "Tu_nam")
                Dim v_den_nam As Integer = grvSuKien.GetRowCellValue(e.RowHandle, "Den_nam")
                Dim so_tiet As Integer = grvSuKien.GetRowCellValue(e.RowHandle, "So_tiet")
                Dim ID_su_kien As Integer = grvSuKien.GetRowCellValue(e.RowHandle, "ID")
                Dim row_handle As Integer = grvSuKien.FocusedRowHandle

                ' If no event has this ID, reading its fields throws, and the Catch below shows
                ' the exception message.
                Dim sk_thay_doi As Su_kienModel = mListSuKien.Where(Function(x) x.ID = ID_su_kien).FirstOrDefault
                ' Backups are read from the model object, not the grid, so a rollback restores the
                ' last accepted values rather than the just-edited cells.
                Dim tu_tuan_backup As Integer = sk_thay_doi.Tu_tuan
                Dim den_tuan_backup As Integer = sk_thay_doi.Den_tuan
                Dim tu_nam_backup As Integer = sk_thay_doi.Tu_nam
                Dim den_nam_backup As Integer = sk_thay_doi.Den_nam

                Dim tu_ngay_backup As Date = sk_thay_doi.Tu_ngay
                Dim den_ngay_backup As Date = sk_thay_doi.Den_ngay
                Dim tu_tuan_trong_dot_backup As Integer = sk_thay_doi.Tu_tuan_trong_dot
                Dim den_tuan_trong_dot_backup As Integer = sk_thay_doi.Den_tuan_trong_dot
                Dim so_tiet_backup As Integer = sk_thay_doi.So_tiet

                Dim str_tb As String
                ' CheckTuanThuTrongKeHoach returns True when the week is not in the plan. For
                ' example, with plan weeks 1 to 20 for year N, Tu_tuan 25 yields the invalid-start
                ' message and DoiTuan is never called.
                If CheckTuanThuTrongKeHoach(v_tu_nam, tu_tuan) Then
                    str_tb = "Giá trị từ tuần " & tu_tuan & " không hợp lệ"
                ElseIf CheckTuanThuTrongKeHoach(v_den_nam, den_tuan) Then
                    str_tb = "Giá trị đến tuần " & den_tuan & " không hợp lệ"
                Else
                    str_tb = DoiTuan(ID_su_kien, v_tu_nam, v_den_nam, tu_tuan, den_tuan, so_tiet)
                End If

                ' On any message, every edited field and both dates are written back with loader
                ' off, so these writes do not run this handler again.
                If ID_su_kien <= 0 Or str_tb <> String.Empty Then
                    MessageBox.Show(str_tb)

                    loader = False
                    grvSuKien.SetRowCellValue(e.RowHandle, "Tu_nam", tu_nam_backup)
                    grvSuKien.SetRowCellValue(e.RowHandle, "Den_nam", den_nam_backup)
                    grvSuKien.SetRowCellValue(e.RowHandle, "Tu_tuan", tu_tuan_backup)
                    grvSuKien.SetRowCellValue(e.RowHandle, "Den_tuan", den_tuan_backup)
                    grvSuKien.SetRowCellValue(e.RowHandle, "Tu_ngay", tu_ngay_backup)
                    grvSuKien.SetRowCellValue(e.RowHandle, "Den_ngay", den_ngay_backup)
                    grvSuKien.SetRowCellValue(e.RowHandle, "So_tiet", so_tiet_backup)
                    loader = True

                    ' UpdateTietDaXep receives the live model object on both paths.
                    UpdateTietDaXep(sk_thay_doi)
                Else
                    UpdateTietDaXep(sk_thay_doi)
                End If
                ' Stores the edited event ID in mID, then calls the focused-row handler directly
                ' with Nothing for both arguments.
                mID = ID_su_kien
                crdSuKien_FocusedRowChanged(Nothing, Nothing)
            End If
        Catch ex As Exception
            ' Turns loader back on so that an exception in the middle of a rollback does not leave
            ' cell-change handling switched off.
            loader = True
            MessageBox.Show(ex.Message, "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' Linear scan over mkhTuan. Returns False as soon as a plan entry matches both year and week,
    ''' and True when none does, so an empty plan marks every week invalid.
    ''' </summary>
    Private Function CheckTuanThuTrongKeHoach(ByVal Nam As Integer, ByVal Tuan_thu As Integer) As Boolean
        For i As Integer = 0 To mkhTuan.Count - 1
            If mkhTuan.get_KeHoachTuan(i).Nam = Nam And mkhTuan.get_KeHoachTuan(i).Tuan_thu = Tuan_thu Then
                Return False
            End If
        Next
        Return True
    End Function

    ''' <summary>
    ''' Returns the start date of the matching plan week. With no match, the function ends without
    ''' Return, and Visual Basic yields the default Date value.
    ''' </summary>
    Private Function GetTuNgayKhTuan(ByVal Nam As Integer, ByVal Tuan_thu As Integer) As Date
        For i As Integer = 0 To mkhTuan.Count - 1
            If mkhTuan.get_KeHoachTuan(i).Nam = Nam And mkhTuan.get_KeHoachTuan(i).Tuan_thu = Tuan_thu Then
                Return mkhTuan.get_KeHoachTuan(i).Tu_ngay
            End If
        Next
    End Function
    ''' <summary>
    ''' Same scan as GetTuNgayKhTuan, but returns the plan week's end date, or the default Date
    ''' value when no week matches.
    ''' </summary>
    Private Function GetDenNgayKhTuan(ByVal Nam As Integer, ByVal Tuan_thu As Integer) As Date
        For i As Integer = 0 To mkhTuan.Count - 1
            If mkhTuan.get_KeHoachTuan(i).Nam = Nam And mkhTuan.get_KeHoachTuan(i).Tuan_thu = Tuan_thu Then
                Return mkhTuan.get_KeHoachTuan(i).Den_ngay
            End If
        Next
    End Function
    ''' <summary>
    ''' Week-only overload that leaves years and dates alone. When Locked is set, it shows the
    ''' message itself and returns an empty string instead of returning the text.
    ''' </summary>
    Private Function DoiTuan(ByVal ID As Integer, ByVal Tu_tuan As Integer, ByVal Den_tuan As Integer, ByVal So_tiet As Integer) As String
        If Locked Then
            Thongbao("Lịch học đã bị khóa, bạn chỉ có thể xếp giáo viên. Vui lòng mở khóa để có thể thay đổi lịch học.", vbOKOnly + vbInformation, "Thông báo")
            Return ""
        End If

        Dim sk_thay_doi As Su_kienModel = mListSuKien.Where(Function(x) x.ID = ID).FirstOrDefault
        If Not IsNothing(sk_thay_doi) Then
            Dim Tu_tuan_Backup As Integer = sk_thay_doi.Tu_tuan
            Dim Den_tuan_Backup As Integer = sk_thay_doi.Den_tuan

            sk_thay_doi.Tu_tuan = Tu_tuan
            sk_thay_doi.Den_tuan = Den_tuan

            sk_thay_doi.Tu_tuan_trong_dot = Tu_tuan
            sk_thay_doi.Den_tuan_trong_dot = Den_tuan

            sk_thay_doi.So_tiet = So_tiet

            ' The clash checks use the event's existing Tu_ngay/Den_ngay, because this overload
            ' does not recompute dates from the new weeks.
            If isTrungLichGiaoVien(sk_thay_doi, sk_thay_doi.Thu, sk_thay_doi.Tiet, sk_thay_doi.Tu_ngay, sk_thay_doi.Den_ngay) Then

                sk_thay_doi.Tu_tuan = Tu_tuan_Backup
                sk_thay_doi.Den_tuan = Den_tuan_Backup

                Return "Giáo viên " + sk_thay_doi.Ho_ten + " trùng lịch lớp khác từ tuần " & Tu_tuan & " đến tuần " & Den_tuan

            End If
            If isTrungLichPhongHoc(sk_thay_doi, sk_thay_doi.Thu, sk_thay_doi.Tiet, sk_thay_doi.Tu_ngay, sk_thay_doi.Den_ngay) Then

                sk_thay_doi.Tu_tuan = Tu_tuan_Backup
                sk_thay_doi.Den_tuan = Den_tuan_Backup

                Return "Phòng học " + sk_thay_doi.So_phong + " trùng lịch lớp khác từ tuần " & Tu_tuan & " đến tuần " & Den_tuan

            End If


            ' Saved through bllSuKienTinChi.Update only when neither check finds a clash.
            mbllThoiKhoaBieu.bllSuKienTinChi.Update(sk_thay_doi, mNam_hoc)

        End If
        Return String.Empty
    End Function

    ''' <summary>
    ''' Full range change used by both the drop and edit paths. It returns a message instead of
    ''' showing one, and returns an empty string on success or when the ID is not in mListSuKien.
    ''' </summary>
    Private Function DoiTuan(ByVal ID As Integer, ByVal Tu_nam As Integer, ByVal Den_nam As Integer, ByVal Tu_tuan As Integer, ByVal Den_tuan As Integer, ByVal So_tiet As Integer) As String
        If Locked Then
            Return "Lịch học đã bị khóa, bạn chỉ có thể xếp giáo viên. Vui lòng mở khóa để có thể thay đổi lịch học."
        End If
        If mdlCommon.CheckNhatKyTheoDoiLop(ID) = False Then
            Return "Sự kiện này đã checkin trên cổng, bạn không thể chỉnh sửa nó nữa./."
        End If

        Dim sk_thay_doi As Su_kienModel = mListSuKien.Where(Function(x) x.ID = ID).FirstOrDefault
        If Not IsNothing(sk_thay_doi) Then
            ' This copy is taken before any field is changed and is the entry recorded in
            ' mListSuKienThayDoi.
            Dim sk_row_thay_doi As Su_kienModel = sk_thay_doi.Copy

            ' Dates come from the plan. For example, start week 3 and end week 10 of year N give
            ' the start date of plan week 3 and the end date of plan week 10.
            Dim ngay_bat_dau As Date = GetTuNgayKhTuan(Tu_nam, Tu_tuan)
            Dim ngay_ket_thuc As Date = GetDenNgayKhTuan(Den_nam, Den_tuan)

            Dim tu_tuan_backup As Integer = sk_thay_doi.Tu_tuan
            Dim den_tuan_backup As Integer = sk_thay_doi.Den_tuan
            Dim tu_nam_backup As Integer = sk_thay_doi.Tu_nam
            Dim den_nam_backup As Integer = sk_thay_doi.Den_nam

            Dim tu_ngay_backup As Date = sk_thay_doi.Tu_ngay
            Dim den_ngay_backup As Date = sk_thay_doi.Den_ngay
            Dim tu_tuan_trong_dot_backup As Integer = sk_thay_doi.Tu_tuan_trong_dot
            Dim den_tuan_trong_dot_backup As Integer = sk_thay_doi.Den_tuan_trong_dot
            Dim so_tiet_backup As Integer = sk_thay_doi.So_tiet

            ' All fields, including the in-term week numbers and So_tiet, are set before the clash
            ' checks, which read the new dates from the object.
            sk_thay_doi.Tu_tuan = Tu_tuan
            sk_thay_doi.Den_tuan = Den_tuan

            sk_thay_doi.Tu_nam = Tu_nam
            sk_thay_doi.Den_nam = Den_nam

            sk_thay_doi.Tu_tuan_trong_dot = Tu_tuan
            sk_thay_doi.Den_tuan_trong_dot = Den_tuan

            sk_thay_doi.Tu_ngay = ngay_bat_dau
            sk_thay_doi.Den_ngay = ngay_ket_thuc

            sk_thay_doi.So_tiet = So_tiet

            ' The lecturer clash is checked before the room clash, and the first clash found wins.
            ' Every changed field is restored before returning, so the in-memory event stays as it
            ' was.
            If isTrungLichGiaoVien(sk_thay_doi, sk_thay_doi.Thu, sk_thay_doi.Tiet, sk_thay_doi.Tu_ngay, sk_thay_doi.Den_ngay) Then

                sk_thay_doi.Tu_tuan = tu_tuan_backup
                sk_thay_doi.Den_tuan = den_tuan_backup

                sk_thay_doi.Tu_nam = tu_nam_backup
                sk_thay_doi.Den_nam = den_nam_backup

                sk_thay_doi.Tu_ngay = tu_ngay_backup
                sk_thay_doi.Den_ngay = den_ngay_backup

                sk_thay_doi.Tu_tuan_trong_dot = tu_tuan_trong_dot_backup
                sk_thay_doi.Den_tuan_trong_dot = den_tuan_trong_dot_backup
                sk_thay_doi.So_tiet = so_tiet_backup

                Return "Giáo viên " + sk_thay_doi.Ho_ten + " trùng lịch lớp khác từ tuần " & Tu_tuan & " đến tuần " & Den_tuan

            End If
            If isTrungLichPhongHoc(sk_thay_doi, sk_thay_doi.Thu, sk_thay_doi.Tiet, sk_thay_doi.Tu_ngay, sk_thay_doi.Den_ngay) Then

                sk_thay_doi.Tu_tuan = tu_tuan_backup
                sk_thay_doi.Den_tuan = den_tuan_backup

                sk_thay_doi.Tu_nam = tu_nam_backup
                sk_thay_doi.Den_nam = den_nam_backup

                sk_thay_doi.Tu_ngay = tu_ngay_backup
                sk_thay_doi.Den_ngay = den_ngay_backup

                sk_thay_doi.Tu_tuan_trong_dot = tu_tuan_trong_dot_backup
                sk_thay_doi.Den_tuan_trong_dot = den_tuan_trong_dot_backup
                sk_thay_doi.So_tiet = so_tiet_backup

                Return "Phòng học " + sk_thay_doi.So_phong + " trùng lịch lớp khác từ tuần " & Tu_tuan & " đến tuần " & Den_tuan

            End If

            ' Saved through UpdateVALLALIN only after both clash checks pass.
            mbllThoiKhoaBieu.bllSuKienTinChi.UpdateVALLALIN(sk_thay_doi, mNam_hoc)

            sk_row_thay_doi.Mo_ta_thay_doi = "Thay đổi từ tuần, đến tuần"
            mListSuKienThayDoi.Add(sk_row_thay_doi)



            ' This path passes the copy to UpdateTietDaXep, while CellValueChanged passes the live
            ' object.
            UpdateTietDaXep(sk_row_thay_doi)
        End If
        Return String.Empty
    End Function

    'Parameters

    Private Sub FillTuanThu()
        ' Loads plan weeks for the years mTu_nam to mDen_nam, limited by Tuan_bat_dau_ky and
        ' Tuan_ket_thuc_ky.
        Dim kh_tuan_bll As New ESS.Bussines.KeHoachTuan_BLL
        mdtKeHoachTuan = kh_tuan_bll.Load_KeHoachTuan_List(mTu_nam, mDen_nam, Tuan_bat_dau_ky, Tuan_ket_thuc_ky)

        ' DefaultView.ToTable gives the grid a new table, so edits or sorting in grcKeHoachTuan do
        ' not change mdtKeHoachTuan.
        grcKeHoachTuan.DataSource = mdtKeHoachTuan.DefaultView.ToTable

    End Sub


    Public Function GetWeekOrderInYear(ByVal time As Date) As Integer
        Dim cul As CultureInfo = CultureInfo.CurrentCulture


        ' Uses the current culture's week rule and first day of week, so the same date can get
        ' different week numbers under different regional settings.
        Return cul.Calendar.GetWeekOfYear(time, cul.DateTimeFormat.CalendarWeekRule, cul.DateTimeFormat.FirstDayOfWeek)

    End Function
    Public Function GetTuanThuByID_kh(ByVal ID_kh_tuan As Integer) As Integer
        ' Filters on the ID as a quoted string. Returns the Tuan_thu of the first matching row, or
        ' 0 when no plan week has that ID.
        Dim row_tuan() As DataRow = mdtKeHoachTuan.Select("ID_kh_tuan='" & ID_kh_tuan & "'")
        If row_tuan.Length > 0 Then
            Return row_tuan(0)("Tuan_thu")
        Else
            Return 0
        End If

    End Function
    ''' <summary>
    ''' Returns the week number unchanged.
    ''' </summary>
    Public Function ConvertTuanThu_SYVEREL_ToNamViet(ByVal Tuan_thu As Integer) As Integer
        Return Tuan_thu
    End Function

    ''' <summary>
    ''' Returns the week number unchanged, as its counterpart above does.
    ''' </summary>
    Public Function ConvertTuanThu_NamViet_ToSYVEREL(ByVal Tuan_thu As Integer) As Integer
        Return Tuan_thu
    End Function

End Class
