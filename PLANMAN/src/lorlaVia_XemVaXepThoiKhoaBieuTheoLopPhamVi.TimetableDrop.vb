' Turns drops onto the grcTKB grid into edits of the entries held in mListSuKien. The single
' DragDrop handler sorts the dragged DataRow by its source table name. Rows from dtsukien or dttkb
' move an entry to the ThuID and TietID of the target row in one week column. Rows from dtphonghoc
' or dtphonghocmotphong set an ID_phong on the entry under the drop. Rows from dtgiaovien or
' dtmotgiaovien set an ID_cb on that entry. Moves first scan the grid's per-week flag columns for
' blocking conflicts, then ask the user to confirm softer conflicts, and each committed change
' logs a copy of the entry's prior state in mListSuKienThayDoi.
Imports ESS.Bussines
Imports System.Linq
Imports System.Data.SqlClient
Imports ESS.DBManager
Imports ESSUtility
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports PLANMAN.Utilities
Imports PLANMAN.Utilities.LanguageConvertUtils

Partial Public Class lorlaVia_XemVaXepThoiKhoaBieuTheoLopPhamVi
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The target cell comes from hit-testing the drop point against grvTKB. Every refusal, and
    ''' every No answer from the user, exits early. An entry is therefore changed through
    ''' Set_Buoi_hoc, Set_phong_hoc or Set_giao_vien only after all of its checks have passed.
    ''' </summary>
    Private Sub grcDanhSach_DragDrop(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles grcTKB.DragDrop
        ' While Locked is set, every drop other than a teacher row is refused.
        If Locked AndAlso Not IsTeacherDrop(e) Then
            mdlMsg.Thongbao("Lịch học đã bị khóa, bạn chỉ có thể xếp giáo viên. Vui lòng mở khóa để có thể thay đổi lịch học.",
                                        MsgBoxStyle.Information, "Thông báo", Drawing.ContentAlignment.MiddleCenter)
            Exit Sub
        End If
        ' Payloads that are not DataRow objects are ignored, and nothing below runs for them.
        If e.Data.GetDataPresent(GetType(DataRow)) Then
            Dim grc = TryCast(sender, GridControl)
            ' dt is the grid's own bound table. Later blocks compare the dragged row's table
            ' against it to tell a row dragged in from another grid from one of grcTKB's own rows.
            Dim dt = TryCast(grc.DataSource, DataTable)
            Dim dr = TryCast(e.Data.GetData(GetType(DataRow)), DataRow)
            ' The control name is lower-cased and compared with grctkb, so the move branches run
            ' only when the sender is that grid.
            Dim dragname = grc.Name.ToLower()
            ' A row from either dtsukien or dttkb means moving an entry to a new slot. Table names
            ' are lower-cased before comparison, so their casing does not matter.
            If dragname = "grctkb" And "dtsukien,dttkb".Split(",").Contains(dr.Table.TableName.ToLower) Then
                If dr Is Nothing OrElse dt Is Nothing Then Exit Sub
                ' A move needs the Sua flag of mQuyen. Without it the drop is refused before any
                ' hit-testing.
                If Not mQuyen.Sua Then
                    MessageBox.Show("Bạn chưa được phân quyền để thực hiện thao tác này", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If
                ' The drop coordinates are screen-based, so they are converted to grid-client
                ' coordinates first. The resulting hit info gives the target row handle and
                ' column.
                Dim hi As GridHitInfo = grvTKB.CalcHitInfo(grc.PointToClient(New Point(e.X, e.Y)))
                ' strTuan is reduced to the week number embedded in the column name: Tuan_12_show
                ' and Tuan_12_showthongtin both give 12. Any other column leaves the full field
                ' name, which fails the IsNumeric test below and cancels the move.
                Dim strTuan = hi.Column.FieldName.ToString()

                If hi.Column.FieldName.EndsWith("_show") Then
                    strTuan = strTuan.Replace("Tuan_", "").Replace("_show", "")
                ElseIf hi.Column.FieldName.EndsWith("_showthongtin") Then
                    strTuan = strTuan.Replace("Tuan_", "").Replace("_showthongtin", "")
                End If
                If dr.Table.TableName.ToLower = "dtsukien" Then
                    ' The Locked column is optional in the source table. When it is present and
                    ' true, this one entry is refused even though the form-level Locked is off.
                    If dr.Table.Columns.Contains("Locked") AndAlso CBool(dr.Item("Locked")) Then
                        MessageBox.Show("Sự kiện đang khóa, bạn không thể thay đổi", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    End If
                    If IsNumeric(strTuan) Then
                        Dim hor = hi.RowHandle
                        ' TietID and ThuID are read from the target row and fall back to 0 when
                        ' the cell is not numeric. so_tiet comes from the dragged row and sets how
                        ' many consecutive grid rows the entry would cover.
                        Dim tiet_bat_dau As Integer = IIf(IsNumeric(grvTKB.GetRowCellValue(hor, "TietID")), grvTKB.GetRowCellValue(hor, "TietID"), 0)
                        Dim thu As Integer = IIf(IsNumeric(grvTKB.GetRowCellValue(hor, "ThuID")), grvTKB.GetRowCellValue(hor, "ThuID"), 0)
                        Dim so_tiet As Integer = IIf(IsNumeric(dr("So_tiet")), dr("So_tiet"), 0)

                        ' These four flags are filled by the scan below. The scan stops at the
                        ' first flag that turns True, so at most one ends up set.
                        Dim match_hocphan As Boolean = False
                        Dim checkTrung As Boolean = False
                        Dim checkPhamViTrung As Boolean = False
                        Dim checkNgayNghiTrung As Boolean = False

                        Dim id_sukien As Integer = dr("ID")

                        ' The dragged row supplies only ID and So_tiet. The object actually edited
                        ' is the matching item in mListSuKien, and its ID_lop_tc finds the
                        ' matching item in mListLopTinChi.
                        Dim s_kientmp = mListSuKien.Where(Function(x) x.ID = id_sukien).FirstOrDefault
                        Dim lop_tinchi = mListLopTinChi.Where(Function(x) x.ID = s_kientmp.ID_lop_tc).FirstOrDefault

                        ' The scan walks each row the entry would cover, from hor to hor + so_tiet
                        ' - 1, in the target week's flag columns. Example: an entry with So_tiet 3
                        ' dropped on row handle 4 checks rows 4, 5 and 6.
                        For i = 0 To so_tiet - 1
                            ' The _checktiet flag is tested only on the first covered row. Its
                            ' cell text is converted to Boolean by Visual Basic's string
                            ' conversion.
                            If i = 0 Then
                                If Not String.IsNullOrEmpty(grvTKB.GetRowCellValue(hor + i, "Tuan_" & strTuan & "_checktiet").ToString) Then
                                    checkTrung = grvTKB.GetRowCellValue(hor + i, "Tuan_" & strTuan & "_checktiet").ToString
                                    If checkTrung Then
                                        Exit For
                                    End If
                                End If
                            End If
                            ' The remaining tests run only on rows whose handle is at most
                            ' mTiet_ket_thuc. Rows past that limit are not checked.
                            If hor + i <= mTiet_ket_thuc Then
                                If Not String.IsNullOrEmpty(grvTKB.GetRowCellValue(hor + i, "Tuan_" & strTuan & "_checkngaynghi").ToString) Then
                                    checkNgayNghiTrung = grvTKB.GetRowCellValue(hor + i, "Tuan_" & strTuan & "_checkngaynghi").ToString
                                    If checkNgayNghiTrung Then
                                        Exit For
                                    End If
                                End If
                            End If
                            If hor + i <= mTiet_ket_thuc Then
                                ' A non-empty _show cell counts as an occupied slot in that week.
                                ' Entries whose item in mListLopTinChi has isThuc_hanh set skip
                                ' this test.
                                If Not lop_tinchi.isThuc_hanh And Not String.IsNullOrEmpty(grvTKB.GetRowCellValue(hor + i, "Tuan_" & strTuan & "_show").ToString) Then
                                    match_hocphan = True
                                    If match_hocphan Then
                                        Exit For
                                    End If
                                End If
                            End If
                            ' The _checkphamvi test is optional and runs only while
                            ' chkCheckDieuKienPhamVi is ticked.
                            If chkCheckDieuKienPhamVi.Checked Then
                                If hor + i <= mTiet_ket_thuc Then
                                    If Not String.IsNullOrEmpty(grvTKB.GetRowCellValue(hor + i, "Tuan_" & strTuan & "_checkphamvi").ToString) Then
                                        checkPhamViTrung = grvTKB.GetRowCellValue(hor + i, "Tuan_" & strTuan & "_checkphamvi").ToString
                                        If checkPhamViTrung Then
                                            Exit For
                                        End If
                                    End If
                                End If
                            End If

                        Next
                        ' Any of these flags blocks the drop. The message for the flag found is
                        ' shown, and the handler exits without changing the entry.
                        If match_hocphan Or checkTrung Or checkPhamViTrung Or checkNgayNghiTrung Then
                            If match_hocphan Then
                                MessageBox.Show("Lịch đang bị trùng tại thời điểm này. Bạn không thể xếp được vào thời điểm này." & vbCrLf, "Lưu ý", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            ElseIf checkTrung Then
                                MessageBox.Show("Tiết học của bạn sẽ trải vắt sang ca khác, không có nghỉ. Bạn không thể xếp được vào thời điểm này." & vbCrLf, "Lưu ý", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            ElseIf checkPhamViTrung Then
                                MessageBox.Show("Lịch của bạn trùng lịch môn khác của lớp cùng phạm vi. Bạn không thể xếp được vào thời điểm này." & vbCrLf, "Lưu ý", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            ElseIf checkNgayNghiTrung Then
                                MessageBox.Show("Lịch của bạn trùng lịch nghỉ toàn trường. Bạn không thể xếp được vào thời điểm này." & vbCrLf, "Lưu ý", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            End If

                            Exit Sub
                        End If
                        ' The copy is taken before any field changes, so mListSuKienThayDoi
                        ' receives the state the entry had before the move.
                        Dim sukientruoc = s_kientmp.Copy
                        Dim Thu_cu As Integer
                        Dim Tiet_cu As Integer
                        If Not IsNothing(s_kientmp) Then
                            Thu_cu = s_kientmp.Thu
                            Tiet_cu = s_kientmp.Tiet
                            ' Thu and Tiet are set to the target before the confirmations because
                            ' those checks are handed the entry itself. Every No answer below
                            ' writes Thu_cu and Tiet_cu back, so a cancelled drop leaves the entry
                            ' as it was.
                            s_kientmp.Thu = thu
                            s_kientmp.Tiet = tiet_bat_dau

                            ' Each check returns an empty string when it finds nothing. Otherwise
                            ' the user sees its message and chooses whether to continue.
                            Dim message As String = isTrungLichPhamViMessage(s_kientmp, thu, tiet_bat_dau)
                            If message <> String.Empty Then
                                If DialogResult.No = MessageBox.Show(message & ". Bạn có muốn tiếp tục ?", "Lưu ý", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) Then
                                    s_kientmp.Thu = Thu_cu
                                    s_kientmp.Tiet = Tiet_cu
                                    Exit Sub
                                End If
                            End If
                            ' The two ID_cb checks run only when ID_cb is a GUID and both Tu_tuan
                            ' and Den_tuan are positive. Otherwise they are skipped without
                            ' asking.
                            If mdlCommon.IsGuid(s_kientmp.ID_cb) And s_kientmp.Tu_tuan > 0 And s_kientmp.Den_tuan > 0 Then
                                message = isTrungLichGiaoVienMessage(s_kientmp, s_kientmp.ID_cb, s_kientmp.Thu, s_kientmp.Tiet, s_kientmp.Tu_ngay, s_kientmp.Den_ngay)
                                If message <> String.Empty Then
                                    If DialogResult.No = MessageBox.Show(message & ". Bạn có muốn tiếp tục ?", "Lưu ý", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) Then
                                        s_kientmp.Thu = Thu_cu
                                        s_kientmp.Tiet = Tiet_cu
                                        Exit Sub
                                    End If
                                End If
                                message = isKiemTraCoSoGiaoVienMessage(s_kientmp, s_kientmp.ID_cb, s_kientmp.Thu, s_kientmp.Tiet, s_kientmp.Tu_ngay, s_kientmp.Den_ngay)
                                If message <> String.Empty Then
                                    If DialogResult.No = MessageBox.Show(message & ". Bạn có muốn tiếp tục ?", "Lưu ý", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) Then
                                        s_kientmp.Thu = Thu_cu
                                        s_kientmp.Tiet = Tiet_cu
                                        Exit Sub
                                    End If
                                End If

                            End If
                            ' The ID_phong check likewise needs a positive ID_phong, a positive
                            ' Tu_tuan and a positive Den_tuan.
                            If s_kientmp.ID_phong > 0 And s_kientmp.Tu_tuan > 0 And s_kientmp.Den_tuan > 0 Then
                                message = isTrungLichPhongHocMessage(s_kientmp, s_kientmp.ID_phong, s_kientmp.Thu, s_kientmp.Tiet, s_kientmp.Tu_ngay, s_kientmp.Den_ngay)
                                If message <> String.Empty Then
                                    If DialogResult.No = MessageBox.Show(message & ". Bạn có muốn tiếp tục ?", "Lưu ý", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) Then
                                        s_kientmp.Thu = Thu_cu
                                        s_kientmp.Tiet = Tiet_cu
                                        Exit Sub
                                    End If
                                End If
                            End If


                            ' Set_Buoi_hoc commits the move with the target ThuID and TietID. Only
                            ' after that is the earlier copy logged.
                            Set_Buoi_hoc(s_kientmp, thu, tiet_bat_dau)
                            sukientruoc.Mo_ta_thay_doi = "Thay đổi thứ tiết phòng"
                            mListSuKienThayDoi.Add(sukientruoc)
                            ' UpdateTietDaXep runs only when the old Tiet or Thu was negative and
                            ' the focused grvSuKien row holds a numeric So_tiet_da_xep. Moving an
                            ' entry whose old Thu and Tiet were both non-negative skips it.
                            If Tiet_cu < 0 Or Thu_cu < 0 Then
                                If IsNumeric(grvSuKien.GetFocusedDataRow.Item("So_tiet_da_xep")) Then
                                    UpdateTietDaXep(s_kientmp)
                                End If
                            End If
                        End If
                    End If
                ElseIf dr.Table.TableName.ToLower = "dttkb" Then
                    ' A move within the grid also needs a week column at the drop point. Otherwise
                    ' nothing happens.
                    If Not IsNumeric(strTuan) Then
                        Exit Sub
                    End If
                    Dim buoi_hoc = Nothing
                    ' The entry ID is read from the dragged timetable row through grvTKB's focused
                    ' column, with its _show or _showthongtin suffix swapped for _ids. For
                    ' example, Tuan_12_show becomes Tuan_12_ids.
                    If grvTKB.FocusedColumn.FieldName.EndsWith("_show") Then
                        buoi_hoc = dr(grvTKB.FocusedColumn.FieldName.Replace("_show", "_ids"))
                    ElseIf grvTKB.FocusedColumn.FieldName.EndsWith("_showthongtin") Then
                        buoi_hoc = dr(grvTKB.FocusedColumn.FieldName.Replace("_showthongtin", "_ids"))
                    End If
                    ' An empty or non-numeric _ids value ends the drop with no message.
                    If Not String.IsNullOrEmpty(buoi_hoc) Then
                        If IsNumeric(buoi_hoc) Then
                            Dim id_buoi_hoc As Integer = buoi_hoc
                            Dim su_kien_hp = mListSuKien.Where(Function(x) x.ID = id_buoi_hoc).FirstOrDefault
                            Dim hor = hi.RowHandle
                            Dim tiet_bat_dau As Integer = IIf(IsNumeric(grvTKB.GetRowCellValue(hor, "TietID")), grvTKB.GetRowCellValue(hor, "TietID"), 0)
                            Dim thu As Integer = IIf(IsNumeric(grvTKB.GetRowCellValue(hor, "ThuID")), grvTKB.GetRowCellValue(hor, "ThuID"), 0)
                            ' Here so_tiet comes from the entry object, not from the dragged row.
                            Dim so_tiet As Integer = su_kien_hp.So_tiet

                            Dim match_hocphan As Boolean = False
                            Dim checkTrung As Boolean = False
                            Dim checkPhamViTrung As Boolean = False
                            Dim checkNgayNghiTrung As Boolean = False

                            ' The scan is the same as in the dtsukien branch, except that the
                            ' _show occupancy test has no isThuc_hanh exemption.
                            For i = 0 To so_tiet - 1
                                If i = 0 Then
                                    If Not String.IsNullOrEmpty(grvTKB.GetRowCellValue(hor + i, "Tuan_" & strTuan & "_checktiet").ToString) Then
                                        checkTrung = grvTKB.GetRowCellValue(hor + i, "Tuan_" & strTuan & "_checktiet").ToString
                                        If checkTrung Then
                                            Exit For
                                        End If
                                    End If
                                End If
                                If hor + i <= mTiet_ket_thuc Then
                                    If Not String.IsNullOrEmpty(grvTKB.GetRowCellValue(hor + i, "Tuan_" & strTuan & "_checkngaynghi").ToString) Then
                                        checkNgayNghiTrung = grvTKB.GetRowCellValue(hor + i, "Tuan_" & strTuan & "_checkngaynghi").ToString
                                        If checkNgayNghiTrung Then
                                            Exit For
                                        End If
                                    End If
                                End If
                                If hor + i <= mTiet_ket_thuc Then
                                    If Not String.IsNullOrEmpty(grvTKB.GetRowCellValue(hor + i, "Tuan_" & strTuan & "_show").ToString) Then
                                        match_hocphan = True
                                        If match_hocphan Then
                                            Exit For
                                        End If
                                    End If
                                End If
                                If chkCheckDieuKienPhamVi.Checked Then
                                    If hor + i <= mTiet_ket_thuc Then
                                        If Not String.IsNullOrEmpty(grvTKB.GetRowCellValue(hor + i, "Tuan_" & strTuan & "_checkphamvi").ToString) Then
                                            checkPhamViTrung = grvTKB.GetRowCellValue(hor + i, "Tuan_" & strTuan & "_checkphamvi").ToString
                                            If checkPhamViTrung Then
                                                Exit For
                                            End If
                                        End If
                                    End If
                                End If
                            Next
                            If match_hocphan Or checkTrung Or checkPhamViTrung Or checkNgayNghiTrung Then
                                If match_hocphan Then
                                    MessageBox.Show("Lịch đang bị trùng tại thời điểm này. Bạn không thể xếp được vào thời điểm này." & vbCrLf, "Lưu ý", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                ElseIf checkTrung Then
                                    MessageBox.Show("Tiết học của bạn sẽ trải vắt sang ca khác, không có nghỉ. Bạn không thể xếp được vào thời điểm này." & vbCrLf, "Lưu ý", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                ElseIf checkPhamViTrung Then
                                    MessageBox.Show("Lịch của bạn trùng lịch môn khác của lớp cùng phạm vi. Bạn không thể xếp được vào thời điểm này." & vbCrLf, "Lưu ý", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                ElseIf checkNgayNghiTrung Then
                                    MessageBox.Show("Lịch của bạn trùng lịch nghỉ toàn trường. Bạn không thể xếp được vào thời điểm này." & vbCrLf, "Lưu ý", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                End If

                                Exit Sub
                            End If
                            ' In this branch the entry's own Locked flag is checked after the
                            ' conflict scan rather than before it.
                            If su_kien_hp.Locked Then
                                MessageBox.Show("Sự kiện đang khóa, bạn không thể thay đổi", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                Exit Sub
                            End If
                            ' From here the steps match the dtsukien branch: snapshot, tentative
                            ' Thu and Tiet, confirmations that roll back on No, then Set_Buoi_hoc
                            ' and the change log.
                            Dim sukientruoc = su_kien_hp.Copy
                            Dim Thu_cu As Integer
                            Dim Tiet_cu As Integer
                            If Not IsNothing(su_kien_hp) Then
                                Thu_cu = su_kien_hp.Thu
                                Tiet_cu = su_kien_hp.Tiet
                                su_kien_hp.Thu = thu
                                su_kien_hp.Tiet = tiet_bat_dau

                                Dim message As String = isTrungLichPhamViMessage(su_kien_hp, thu, tiet_bat_dau)
                                If message <> String.Empty Then
                                    If DialogResult.No = MessageBox.Show(message & ". Bạn có muốn tiếp tục ?", "Lưu ý", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) Then
                                        su_kien_hp.Thu = Thu_cu
                                        su_kien_hp.Tiet = Tiet_cu
                                        Exit Sub
                                    End If
                                End If
                                If mdlCommon.IsGuid(su_kien_hp.ID_cb) And su_kien_hp.Tu_tuan > 0 And su_kien_hp.Den_tuan > 0 Then
                                    message = isTrungLichGiaoVienMessage(su_kien_hp, su_kien_hp.ID_cb, su_kien_hp.Thu, su_kien_hp.Tiet, su_kien_hp.Tu_ngay, su_kien_hp.Den_ngay)
                                    If message <> String.Empty Then
                                        If DialogResult.No = MessageBox.Show(message & ". Bạn có muốn tiếp tục ?", "Lưu ý", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) Then
                                            su_kien_hp.Thu = Thu_cu
                                            su_kien_hp.Tiet = Tiet_cu
                                            Exit Sub
                                        End If
                                    End If
                                    message = isKiemTraCoSoGiaoVienMessage(su_kien_hp, su_kien_hp.ID_cb, su_kien_hp.Thu, su_kien_hp.Tiet, su_kien_hp.Tu_ngay, su_kien_hp.Den_ngay)
                                    If message <> String.Empty Then
                                        If DialogResult.No = MessageBox.Show(message & ". Bạn có muốn tiếp tục ?", "Lưu ý", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) Then
                                            su_kien_hp.Thu = Thu_cu
                                            su_kien_hp.Tiet = Tiet_cu
                                            Exit Sub
                                        End If
                                    End If
                                End If
                                If su_kien_hp.ID_phong > 0 And su_kien_hp.Tu_tuan > 0 And su_kien_hp.Den_tuan > 0 Then
                                    message = isTrungLichPhongHocMessage(su_kien_hp, su_kien_hp.ID_phong, su_kien_hp.Thu, su_kien_hp.Tiet, su_kien_hp.Tu_ngay, su_kien_hp.Den_ngay)
                                    If message <> String.Empty Then
                                        If DialogResult.No = MessageBox.Show(message & ". Bạn có muốn tiếp tục ?", "Lưu ý", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) Then
                                            su_kien_hp.Thu = Thu_cu
                                            su_kien_hp.Tiet = Tiet_cu
                                            Exit Sub
                                        End If
                                    End If
                                End If

                                Set_Buoi_hoc(su_kien_hp, thu, tiet_bat_dau)
                                sukientruoc.Mo_ta_thay_doi = "Thay đổi thứ tiết phòng"
                                mListSuKienThayDoi.Add(sukientruoc)
                                ' UpdateTietDaXep again runs only when the old Tiet or Thu was
                                ' negative and the focused grvSuKien row has a numeric
                                ' So_tiet_da_xep.
                                If Tiet_cu < 0 Or Thu_cu < 0 Then
                                    If IsNumeric(grvSuKien.GetFocusedDataRow.Item("So_tiet_da_xep")) Then
                                        UpdateTietDaXep(su_kien_hp)
                                    End If
                                End If
                            End If
                        End If
                    End If
                    ' The dttkb branch always returns here, so the ID_phong and ID_cb blocks below
                    ' never see a timetable row. A dtsukien row falls through, but it matches
                    ' neither of their table names.
                    Exit Sub
                End If
            End If
            ' The ID_phong assignment needs the dragged row to come from a table other than
            ' grcTKB's own, and that table must be dtphonghoc or dtphonghocmotphong.
            If dr IsNot Nothing AndAlso dt IsNot Nothing AndAlso dr.Table IsNot dt Then
                If dr.Table.TableName.ToLower = "dtphonghoc" Or dr.Table.TableName.ToLower = "dtphonghocmotphong" Then
                    Dim hi As GridHitInfo = grvTKB.CalcHitInfo(grc.PointToClient(New Point(e.X, e.Y)))

                    Dim hor = hi.RowHandle
                    Dim tiet_bat_dau As Integer = IIf(IsNumeric(grvTKB.GetRowCellValue(hor, "TietID")), grvTKB.GetRowCellValue(hor, "TietID"), 0)
                    Dim thu As Integer = IIf(IsNumeric(grvTKB.GetRowCellValue(hor, "ThuID")), grvTKB.GetRowCellValue(hor, "ThuID"), 0)
                    ' The cell under the drop holds a label such as #2. A blank cell is refused
                    ' with a prompt to drop onto a labelled cell.
                    Dim Buoi_hoc = grvTKB.GetRowCellValue(hor, hi.Column.FieldName).ToString
                    If Buoi_hoc = String.Empty Then
                        MessageBox.Show("Vui lòng thả vào các buổi học (số #1, #2 ,..).")
                        Exit Sub
                    End If
                    ' id_phong_h holds ID_lop_tc from the focused grvSuKien row, or -1 when that
                    ' value is not numeric. A value of -1 then matches no entry.
                    Dim id_phong_h As Integer = IIf(IsNumeric(grvSuKien.GetFocusedDataRow.Item("ID_lop_tc")), grvSuKien.GetFocusedDataRow.Item("ID_lop_tc"), -1)
                    ' Removing the # gives the number, so #2 gives 2. The entry is the first one
                    ' in mListSuKien with that So_thu_tu and the same ID_lop_tc.
                    Dim So_thu_tu As Integer = Buoi_hoc.Replace("#", String.Empty)
                    Dim s_kientmp = mListSuKien.Where(Function(x) x.So_thu_tu = So_thu_tu And x.ID_lop_tc = id_phong_h).FirstOrDefault
                    ' The copy is taken only when an entry was found.
                    Dim sukientruoc = If(s_kientmp Is Nothing, Nothing, s_kientmp.Copy)
                    If Not IsNothing(s_kientmp) Then
                        ' A Locked entry is skipped with no message.
                        If Not s_kientmp.Locked Then
                            ' This check is given the dragged ID_phong and the form's mTu_tuan and
                            ' mDen_tuan, not the entry's own range. It is called a second time to
                            ' build the message text.
                            If isTrungLichPhongHocMessage(s_kientmp, dr.Item("ID_phong"), thu, tiet_bat_dau, mTu_tuan, mDen_tuan) <> String.Empty Then
                                If DialogResult.No = MessageBox.Show(isTrungLichPhongHocMessage(s_kientmp, dr.Item("ID_phong"), thu, tiet_bat_dau, mTu_tuan, mDen_tuan) & ". Bạn có muốn tiếp tục ?", "Lưu ý", MessageBoxButtons.YesNo, MessageBoxIcon.Question) Then
                                    Exit Sub
                                End If
                            End If
                            ' The change applies only when the drop lands on the entry's own Thu
                            ' and inside its span, Tiet through Tiet + So_tiet - 1. Example: Tiet
                            ' 3 with So_tiet 3 accepts TietID 3, 4 or 5, and a drop on any other
                            ' row does nothing.
                            If s_kientmp.Thu = thu And
                                tiet_bat_dau >= s_kientmp.Tiet And
                                tiet_bat_dau <= s_kientmp.Tiet + s_kientmp.So_tiet - 1 Then
                                ' Set_phong_hoc gets the dragged ID_phong and So_phong plus the
                                ' target row handle. Afterwards colPhongHoc is resized and focused
                                ' in grvSuKien.
                                Set_phong_hoc(s_kientmp, dr.Item("ID_phong"), dr.Item("So_phong"), hor)
                                sukientruoc.Mo_ta_thay_doi = "Thay đổi phòng"
                                mListSuKienThayDoi.Add(sukientruoc)
                                colPhongHoc.BestFit()
                                grvSuKien.FocusedColumn = colPhongHoc

                            End If
                        End If
                    End If
                End If
            End If
            ' The ID_cb assignment follows the same pattern for dtgiaovien and dtmotgiaovien rows.
            ' It is the one kind of drop that IsTeacherDrop lets through while Locked is set.
            If dr IsNot Nothing AndAlso dt IsNot Nothing AndAlso dr.Table IsNot dt Then
                If dr.Table.TableName.ToLower = "dtgiaovien" Or dr.Table.TableName.ToLower = "dtmotgiaovien" Then
                    Dim hi As GridHitInfo = grvTKB.CalcHitInfo(grc.PointToClient(New Point(e.X, e.Y)))
                    Dim hor = hi.RowHandle
                    Dim tiet_bat_dau As Integer = IIf(IsNumeric(grvTKB.GetRowCellValue(hor, "TietID")), grvTKB.GetRowCellValue(hor, "TietID"), 0)
                    Dim thu As Integer = IIf(IsNumeric(grvTKB.GetRowCellValue(hor, "ThuID")), grvTKB.GetRowCellValue(hor, "ThuID"), 0)
                    Dim Buoi_hoc = grvTKB.GetRowCellValue(hor, hi.Column.FieldName).ToString

                    If Buoi_hoc = String.Empty Then
                        MessageBox.Show("Vui lòng thả vào các buổi học (số #1, #2 ,..).")
                        Exit Sub

                    End If
                    ' As in the ID_phong block, the focused row's ID_lop_tc picks the class, or -1
                    ' when it is not numeric, and the #n label picks the entry within it.
                    Dim id_giao_vien_h As Integer = IIf(IsNumeric(grvSuKien.GetFocusedDataRow.Item("ID_lop_tc")), grvSuKien.GetFocusedDataRow.Item("ID_lop_tc"), -1)
                    Dim So_thu_tu As Integer = Buoi_hoc.Replace("#", String.Empty)
                    Dim s_kientmp = mListSuKien.Where(Function(x) x.So_thu_tu = So_thu_tu And x.ID_lop_tc = id_giao_vien_h).FirstOrDefault
                    Dim sukientruoc = If(s_kientmp Is Nothing, Nothing, s_kientmp.Copy)
                    If Not IsNothing(s_kientmp) Then
                        If Not s_kientmp.Locked Then
                            ' The current ID_cb is kept so it can be written back to the entry
                            ' when the user answers No.
                            Dim id_giao_vien = s_kientmp.ID_cb
                            ' This check is given the dragged ID_cb and the form's mTu_ngay and
                            ' mDen_ngay. It is called again to build the message.
                            If isTrungLichGiaoVienMessage(s_kientmp, dr.Item("ID_cb"), thu, tiet_bat_dau, mTu_ngay, mDen_ngay) <> String.Empty Then
                                If DialogResult.No = MessageBox.Show(isTrungLichGiaoVienMessage(s_kientmp, dr.Item("ID_cb"), thu, tiet_bat_dau, mTu_ngay, mDen_ngay) & ". Bạn có muốn tiếp tục ?", "Lưu ý", MessageBoxButtons.YesNo, MessageBoxIcon.Question) Then
                                    s_kientmp.ID_cb = id_giao_vien
                                    Exit Sub
                                End If
                            End If
                            ' The same span rule applies as for ID_phong: the drop must fall on
                            ' the entry's Thu and between Tiet and Tiet + So_tiet - 1.
                            If s_kientmp.Thu = thu And
                                tiet_bat_dau >= s_kientmp.Tiet And
                                tiet_bat_dau <= s_kientmp.Tiet + s_kientmp.So_tiet - 1 Then
                                ' Set_giao_vien gets the dragged ID_cb, Ho_ten and Ma_cb plus the
                                ' target row handle, and the copy made before the change is then
                                ' logged.
                                Set_giao_vien(s_kientmp, dr.Item("ID_cb"), dr.Item("Ho_ten").ToString,
                                            dr.Item("Ma_cb"), hor)
                                sukientruoc.Mo_ta_thay_doi = "Thay đổi giáo viên"
                                mListSuKienThayDoi.Add(sukientruoc)

                            End If
                        End If
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns True only for a DataRow payload whose table name, lower-cased, is dtgiaovien or
    ''' dtmotgiaovien. Any other payload, a null row, or a row with no table gives False.
    ''' </summary>
    Private Function IsTeacherDrop(e As System.Windows.Forms.DragEventArgs) As Boolean
        If Not e.Data.GetDataPresent(GetType(DataRow)) Then Return False
        Dim r = TryCast(e.Data.GetData(GetType(DataRow)), DataRow)
        If r Is Nothing OrElse r.Table Is Nothing Then Return False
        Dim name = r.Table.TableName.ToLower
        Return name = "dtgiaovien" Or name = "dtmotgiaovien"
    End Function

End Class
