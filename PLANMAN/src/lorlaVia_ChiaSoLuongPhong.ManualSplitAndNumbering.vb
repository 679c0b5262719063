' Runs the toolbar actions on a form that lists rooms (grvDanhSachPhong) for the focused subject
' entry (grvDanhSach): a manual allocation dialog, candidate-number (SBD) assignment, editing a
' room's planned size, deleting rooms, and withdrawing a generated organisation. Each action reads
' the focused or selected grid rows and writes straight to the database through Connect.Execute.
' Numbering, multi-delete and withdrawal first pass every affected room to CheckPhongThiKhoa and
' stop at the first non-empty message, unless isUpdatingCellValue is set. Deletion and withdrawal
' end by calling grvDanhSach_FocusedRowChanged with Nothing arguments so the form re-runs its
' focused-row handling after the changes.
Imports ESSConnect

Partial Public Class lorlaVia_ChiaSoLuongPhong
    Inherits System.Windows.Forms.Form

    Private Sub btnChiaThuCong_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnChiaThuCong.ItemClick
        Try
            ' With no focused room the handler returns silently, so no dialog opens.
            If IsNothing(grvDanhSachPhong.GetFocusedDataRow) Then Exit Sub
            Dim dr As DataRow = grvDanhSachPhong.GetFocusedDataRow
            ' The five key columns of the focused room go to the dialog; CInt throws on DBNull,
            ' and the catch below shows the full exception text.
            Dim f As New lorlaVia_ChiaSinhVienThuCong(CInt(dr("ID_dot_thi_phong")), CInt(dr("ID_dot_thi")), CInt(dr("ID_mons")), CInt(dr("ID_thanh_phan_thi")), CInt(dr("Group")))
            f.StartPosition = FormStartPosition.CenterScreen
            f.ShowDialog()
            ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here
            ' explicitly.
            f.Dispose()
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        End Try
    End Sub

    Private Sub btnDanhSoBaoDanh_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnDanhSoBaoDanh.ItemClick
        Try
            ' tableChon holds the checked rooms; with none, the Else branch only shows a message.
            Dim tableChon As DataTable = GetChonGirdView(grvDanhSachPhong)
            ' The grid's DataSource must be a DataView, or this cast throws before anything is
            ' written.
            Dim dv As DataView = grvDanhSachPhong.DataSource
            If tableChon.Rows.Count > 0 Then
                For Each dr As DataRow In tableChon.Rows
                    Dim msgThongBao As String = CheckPhongThiKhoa(CInt(dr("ID_dot_thi_phong")), mDanhSachKeHoachThiKhoa)
                    ' A locked-room message is ignored while isUpdatingCellValue is True, and then
                    ' numbering goes ahead.
                    If Not String.IsNullOrEmpty(msgThongBao) AndAlso Not isUpdatingCellValue Then
                        MessageBox.Show(msgThongBao, "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Return
                    End If
                Next
                Dim sLuaChonTronSV As String = InputBox("Lựa chọn các trộn sinh viên." & vbNewLine &
                                                        "1-Xếp theo danh sách lớp, chia tuần tự" & vbNewLine &
                                                        "2-Xếp theo Anphabe, chia tuần tự" & vbNewLine &
                                                        "3-Xếp theo mã sinh viên, chia tuần tự" & vbNewLine &
                                                        "4-Xếp theo danh sách lớp tín chỉ, chia tuần tự" & vbNewLine &
                                                        "5-Xếp theo danh sách lớp tín chỉ, mỗi lớp sẽ đánh lại sbd từ 1", "Nhập số", "4")
                ' InputBox returns an empty string on Cancel, so Cancel here stops before any
                ' query.
                If sLuaChonTronSV = "" Then Exit Sub
                ' A non-numeric or cancelled entry makes CInt throw; the outer catch shows it and
                ' nothing has been written yet.
                Dim iSoBatDau As Integer = CInt(InputBox("Nhập số bắt đầu", "Nhập số bắt đầu", "1"))
                Dim iSoChuSo As Integer = CInt(InputBox("Nhập độ dài số báo danh", "Nhập độ dài", "3"))
                Dim isTrungSbd As Boolean = False
                ' listID_Phong covers only the selected rooms, while listIDPhongKhac covers every
                ' room in the grid; the clash check below uses both.
                Dim listID_Phong As String = GetTableList(tableChon, "ID_dot_thi_phong")
                Dim listIDPhongKhac As String = GetTableList(dv.ToTable, "ID_dot_thi_phong")
                Dim sTemp As String = ""
                ' Option 4 and any other number give the same ordering; option 5 differs only in
                ' how numbers restart, further down.
                Select Case CInt(sLuaChonTronSV)
                    Case 1
                        sTemp = "ORDER BY d.Ten_lop, Left(dbo.getName(b.Ho_ten), 1), dbo.getName(b.Ho_ten)"
                    Case 2
                        sTemp = "ORDER BY LEFT(dbo.getName(b.Ho_ten), 1), dbo.getName(b.Ho_ten)"
                    Case 3
                        sTemp = "ORDER BY b.Ma_sv"
                    Case 4
                        sTemp = "ORDER BY h.Ten_lop_hp, Left(dbo.getName(b.Ho_ten), 1), dbo.getName(b.Ho_ten)"
                    Case Else
                        sTemp = "ORDER BY h.Ten_lop_hp, Left(dbo.getName(b.Ho_ten), 1), dbo.getName(b.Ho_ten)"
                End Select
                ' The ORDER BY chosen above decides which student gets which number; only students
                ' with Trang_thai 0 or 4 who are also in the course class of the room's subject
                ' are returned.
                Dim dtTronSV As DataTable = Connect.SelectTable("SELECT a.*, f.ID_lop_tc, b.Ho_ten, b.Ma_sv " & vbNewLine &
                                                                "FROM TCT_DotThi_ThiSinh a JOIN " & vbNewLine &
                                                                "STU_HoSoSinhVien b ON b.ID_sv = a.ID_sv JOIN " & vbNewLine &
                                                                "STU_DanhSach c ON c.ID_sv = b.ID_sv JOIN " & vbNewLine &
                                                                "STU_Lop d ON d.ID_lop = c.ID_lop JOIN " & vbNewLine &
                                                                "TCT_DotThi_Phong e ON a.ID_dot_thi_phong = e.ID_dot_thi_phong JOIN " & vbNewLine &
                                                                "TCT_DotThi_Mon f ON e.ID_dot_thi = f.ID_dot_thi AND e.ID_mons = f.ID_mon AND e.[Group] = f.[Group] AND e.ID_thanh_phan_thi = f.ID_thanh_phan_thi JOIN " & vbNewLine &
                                                                "STU_DanhSachLopTinChi g ON f.ID_lop_tc = g.ID_lop_tc And a.ID_sv = g.ID_sv JOIN " & vbNewLine &
                                                                "PLAN_LopTinChi_TC h ON f.ID_lop_tc = h.ID_lop_tc " & vbNewLine &
                                                                "WHERE c.Trang_thai IN(0,4) AND a.ID_dot_thi_phong IN (" & listID_Phong & ") " & vbNewLine &
                                                                sTemp, False, CacheConnect.CacheExpiryTime.FiveMinutes)
                Select Case CInt(sLuaChonTronSV)
                    Case 5
                        ' Distinct ID_lop_tc values, so each course class is numbered on its own.
                        Dim dtLopHocPhan As DataTable = dtTronSV.DefaultView.ToTable(True, "ID_lop_tc")
                        For Each drLopTinChi As DataRow In dtLopHocPhan.Rows
                            Dim dtFilter As DataTable = SelectToTable(dtTronSV, "ID_lop_tc = " & drLopTinChi("ID_lop_tc"))
                            For i As Integer = 0 To dtFilter.Rows.Count - 1
                                ' The number restarts at iSoBatDau for each class; with start 1
                                ' and length 3 the rows get "001", "002", and so on. The D format
                                ' pads only, so 1000 stays "1000".
                                Dim sSBD As String = (iSoBatDau + i).ToString("D" & iSoChuSo)
                                ' In option 5 numbers are written without the clash check that the
                                ' other options run.
                                Connect.Execute("UPDATE TCT_DotThi_ThiSinh SET SBD = N'" & sSBD & "' WHERE ID = " & dtFilter.Rows(i)("ID"))
                            Next
                        Next
                    Case Else
                        ' All numbers are checked before any is written, so one clash aborts the
                        ' whole run with no updates.
                        For i As Integer = 0 To dtTronSV.Rows.Count - 1
                            Dim sSBD As String = (iSoBatDau + i).ToString("D" & iSoChuSo)
                            ' A clash counts only against rooms that are in the grid but not
                            ' selected; numbers already held in the selected rooms are
                            ' overwritten.
                            isTrungSbd = CBool(Connect.SelectTable("IF EXISTS(SELECT ID FROM TCT_DotThi_ThiSinh WHERE SBD = N'" & sSBD & "' AND ID_dot_thi_phong IN (" & listIDPhongKhac & ") AND ID_dot_thi_phong NOT IN (" & listID_Phong & ")) " & vbNewLine &
                                                                    "     BEGIN " & vbNewLine &
                                                                    "         SELECT 1 " & vbNewLine &
                                                                    "     END " & vbNewLine &
                                                                    "ELSE " & vbNewLine &
                                                                    "     BEGIN " & vbNewLine &
                                                                    "         SELECT 0 " & vbNewLine &
                                                                    "     END", False, CacheConnect.CacheExpiryTime.FiveMinutes).Rows(0)(0))
                            If isTrungSbd Then
                                MessageBox.Show("Số báo danh " & sSBD & " đã tồn tại trong các phòng còn lại")
                                Exit Sub
                            End If
                        Next
                        ' Numbers run on across all selected rooms in query order; for example, 40
                        ' students starting at 1 get 001 to 040.
                        For i As Integer = 0 To dtTronSV.Rows.Count - 1
                            Dim sSBD As String = (iSoBatDau + i).ToString("D" & iSoChuSo)
                            Connect.Execute("UPDATE TCT_DotThi_ThiSinh SET SBD = N'" & sSBD & "' WHERE ID = " & dtTronSV.Rows(i)("ID"))
                        Next
                End Select
                MessageBox.Show("Thành công", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show("Chưa chọn phòng nào")
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub btnThayDoiSiSoDuKien_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnThayDoiSiSoDuKien.ItemClick
        Try
            Dim drPhong As DataRow = grvDanhSachPhong.GetFocusedDataRow
            ' The prompt is pre-filled with the current Si_so; with no focused row drPhong is
            ' Nothing and the outer catch shows the error.
            Dim siSoDuKien As Integer = CInt(InputBox("Nhập sĩ số muốn thay đổi", "Nhập", CStr(drPhong("Si_so"))))
            Connect.Execute("UPDATE TCT_DotThi_Phong SET Si_so = " & siSoDuKien & " WHERE ID_dot_thi_phong = " & drPhong("ID_dot_thi_phong"))
            ' The new value is also set in the grid cell, so the row shows it without reloading.
            grvDanhSachPhong.SetFocusedRowCellValue("Si_so", siSoDuKien)
            MessageBox.Show("Thành công", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub btnXoaNhieu_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnXoaNhieu.ItemClick
        Try
            Dim tableChon As DataTable = GetChonGirdView(grvDanhSachPhong)
            ' The focused subject entry supplies the keys used to find and renumber the rooms that
            ' remain.
            Dim drMonThi As DataRow = grvDanhSach.GetFocusedDataRow
            If tableChon.Rows.Count > 0 Then
                For Each dr As DataRow In tableChon.Rows
                    Dim msgThongBao As String = CheckPhongThiKhoa(CInt(dr("ID_dot_thi_phong")), mDanhSachKeHoachThiKhoa)
                    If Not String.IsNullOrEmpty(msgThongBao) AndAlso Not isUpdatingCellValue Then
                        MessageBox.Show(msgThongBao, "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Return
                    End If
                Next
                ' Confirmation is asked once for all selected rooms; answering No writes nothing.
                If MessageBox.Show("Khi xóa phòng, lịch bạn đã xếp hoặc giáo viên đã gán cũng sẽ mất! Bạn có muốn xóa " & tableChon.Rows.Count & " phòng này?", "Xác nhận", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then Exit Sub
                For Each dr As DataRow In tableChon.Rows
                    Connect.Execute("DELETE TCT_DotThi_Phong WHERE ID_dot_thi_phong = " & dr("ID_dot_thi_phong"))
                Next
                ' The rooms left for this subject entry after the deletes; the table is held as
                ' Object, so the members below are late-bound.
                Dim tableDotThiPhong As Object = Connect.SelectTable("SELECT * FROM TCT_DotThi_Phong WHERE ID_dot_thi = " & drMonThi("ID_dot_thi") & " AND ID_mons = " & drMonThi("ID_mons") & " AND ID_thanh_phan_thi = " & drMonThi("ID_thanh_phan_thi") & " AND [Group] = " & drMonThi("Group"), False, CacheConnect.CacheExpiryTime.FiveMinutes)
                For i As Integer = 0 To tableDotThiPhong.Rows.Count - 1
                    ' Remaining rooms are renamed "P 1", "P 2" and so on, in the order the query
                    ' returns them; for example, deleting one of three leaves "P 1" and "P 2".
                    Dim query As String = "UPDATE TCT_DotThi_Phong SET Ten_phong = N'P " & (i + 1) & "' WHERE ID_dot_thi_phong = "
                    Connect.Execute(query & tableDotThiPhong.Rows(i)("ID_dot_thi_phong"))
                Next
                ' The room count on the planning record is set to the number of rooms that remain.
                Connect.Execute("UPDATE TCT_DotThi_DuKienMoPhong SET So_luong_phong = " & tableDotThiPhong.Rows.Count & " WHERE ID_dot_thi_du_kien = " & drMonThi("ID_dot_thi_du_kien"))
                MessageBox.Show("Thành công", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                grvDanhSach_FocusedRowChanged(Nothing, Nothing)
            Else
                MessageBox.Show("Chưa chọn phòng nào")
                Exit Sub
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub btnThuHoiLaiToChucThi_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnThuHoiLaiToChucThi.ItemClick
        Try
            If MessageBox.Show("Bạn đang thực hiện thao tác thu hồi tổ chức thi, tổ chức thi sẽ bị xóa khỏi hệ thống ?", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
            Dim drFocus As DataRow = grvDanhSach.GetFocusedDataRow
            ' isGen must be True for the focused entry; otherwise there is nothing to withdraw.
            If Not drFocus("isGen") Then
                MessageBox.Show("Môn này chưa gen sang tổ chức thi, không cần thu hồi")
                Exit Sub
            End If
            Dim dtPhong As DataTable = Connect.SelectTable("SELECT * FROM TCT_DotThi_Phong WHERE ID_dot_thi = " & drFocus("ID_dot_thi") & " AND ID_mons = " & drFocus("ID_mons") & " AND ID_thanh_phan_thi = " & drFocus("ID_thanh_phan_thi") & " AND [Group] = " & drFocus("Group"), False, CacheConnect.CacheExpiryTime.FiveMinutes)
            For Each dr As DataRow In dtPhong.Rows
                Dim msgThongBao As String = CheckPhongThiKhoa(CInt(dr("ID_dot_thi_phong")), mDanhSachKeHoachThiKhoa)
                If Not String.IsNullOrEmpty(msgThongBao) AndAlso Not isUpdatingCellValue Then
                    MessageBox.Show(msgThongBao, "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return
                End If
            Next
            ' ID_thi stays 0 if no room of this entry has a row in MARK_ToChucThiPhong_TC, and the
            ' deletes below then use 0.
            Dim ID_thi As Integer = 0
            For i As Integer = 0 To dtPhong.Rows.Count - 1
                Dim dtToChuc As DataTable = Connect.SelectTable("SELECT * FROM MARK_ToChucThiPhong_TC WHERE ID_dot_thi_phong = " & dtPhong.Rows(i)("ID_dot_thi_phong"), False, CacheConnect.CacheExpiryTime.FiveMinutes)
                If dtToChuc.Rows.Count > 0 Then
                    ' Only the first room found with an organisation row supplies ID_thi_main.
                    ID_thi = CInt(dtToChuc.Rows(0).Item("ID_thi_main"))
                    Exit For
                End If
            Next
            If CheckDongTuiLapPhach(ID_thi) Then
                ' The warning has only an OK button, so whenever CheckDongTuiLapPhach is True the
                ' handler stops here.
                If MessageBox.Show("Môn " & drFocus("Ten_mon") & " đã đóng túi lập phách, không thể thu hồi! Trong TH bạn lập phách hoặc đóng túi nhầm, phải xoá đi rồi mới thực hiện được thu hồi!", "Xác nhận", MessageBoxButtons.OK, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.OK Then Exit Sub
            End If
            ' Deletes run detail rows first, then rooms, then the main record, and the flag is
            ' reset last. Errors in this block go on to the outer handler, so the log, grid update
            ' and success message do not run.
            Try
                Connect.Execute(" DELETE MARK_TochucThiChiTiet_TC WHERE ID_thi = " & ID_thi)
                Connect.Execute(" DELETE MARK_ToChucThiPhong_TC WHERE ID_thi_main = " & ID_thi)
                Connect.Execute(" DELETE MARK_TochucThi_TC WHERE ID_thi = " & ID_thi)
                Connect.Execute(" UPDATE TCT_DotThi_DuKienMoPhong SET isGen = 0 WHERE ID_dot_thi_du_kien = " & drFocus("ID_dot_thi_du_kien"))
            Catch ex As Exception
                Throw
            End Try

            ' The log entry, grid flag and success message are reached only after all four
            ' statements above succeed.
            SaveLog(701037, LoaiSuKien.Xoa, gobjUser.FullName & " thu hồi tổ chức thi " & drFocus("Ten_mon"))
            ' The focused row's isGen is cleared in the grid to match the update just written.
            grvDanhSach.SetRowCellValue(grvDanhSach.FocusedRowHandle, "isGen", False)
            MessageBox.Show("Thành công", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
            grvDanhSach_FocusedRowChanged(Nothing, Nothing)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
End Class
