' Lets the user pick an exam starting period for the focused room row of grvDanhSachPhong, and
' saves it, a cleared slot or a new date to TCT_DotThi_Phong and back into the grid.
' luTiet_EditValueChanged reads the chosen period from the lookup and works out the start and end
' time codes. It then runs invigilator, room and student clash checks before passing the slot to
' SetTuTiet; on a clash or a declined clear it calls RemoveTuTiet or restores the cell instead.
' SetTuTiet, RemoveTuTiet and SetNgayThi share one scope rule. With chkChoPhepXepLichTheoTungPhong
' checked they change only the focused room; otherwise they change every room with the same
' ID_dot_thi, ID_mons, ID_thanh_phan_thi and Group, first in the database and then in the grid.
Imports DevExpress.Data.Filtering
Imports DevExpress.XtraGrid.Columns

Partial Public Class lorlaVia_XepLichThiTheoDot
    Inherits System.Windows.Forms.Form

    Private Sub luTiet_EditValueChanged(sender As Object, e As EventArgs) Handles luTiet.EditValueChanged
        Try
            ' The wait form stays up through every check. The Finally block closes it on every
            ' exit, including each early Exit Sub below.
            DevExpress.XtraSplashScreen.SplashScreenManager.ShowForm(Me, GetType(waitForm), False, False, False)
            DevExpress.XtraSplashScreen.SplashScreenManager.Default.SetWaitFormDescription("Đang kiểm tra các điều kiện...")
            Dim drPhong As DataRow
            drPhong = grvDanhSachPhong.GetFocusedDataRow
            ' With no focused data row there is nothing to schedule, so the handler returns
            ' without changes.
            If IsNothing(drPhong) Then Exit Sub
            Dim msgKeHoachThiKhoa As String = mdlCommon.CheckPhongThiKhoa(drPhong("ID_dot_thi_phong"), mDanhSachKeHoachThiKhoa)
            ' A lock message stops the edit only when isUpdatingCellValue is False. When it is
            ' True, the handler carries on and applies the slot anyway.
            If Not String.IsNullOrEmpty(msgKeHoachThiKhoa) AndAlso isUpdatingCellValue = False Then
                MessageBox.Show(msgKeHoachThiKhoa, "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            Dim luTu_Tiet As DevExpress.XtraEditors.LookUpEdit = sender
            ' The key picked in the lookup is mapped back to its source row, which carries the
            ' period number and its time codes. A cleared editor gives no row.
            Dim drValue = luTu_Tiet.Properties.GetDataSourceRowByKeyValue(luTu_Tiet.EditValue)
            Dim Tiet As Integer, GioBatDau As Integer, GioKetThuc As Integer, GioBatDauDisplay As String
            ' Without a row, or with a non-numeric Tiet, the edit counts as removing the slot, and
            ' the user must confirm.
            If drValue IsNot Nothing AndAlso IsNumeric(drValue("Tiet")) Then
                Tiet = drValue("Tiet")
                GioBatDau = drValue("Gio_bat_dau_code")
                GioKetThuc = drValue("Gio_ket_thuc_code")
                GioBatDauDisplay = drValue("Gio_bat_dau")
            Else
                If MessageBox.Show("Xác nhận xóa tiết thi của môn này?", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                    ' On No, the cell is put back to the Tu_tiet still held in the data row, and
                    ' the start-time text is blanked.
                    grvDanhSachPhong.SetRowCellValue(grvDanhSachPhong.FocusedRowHandle, "Tu_tiet", drPhong("Tu_tiet").ToString)
                    grvDanhSachPhong.SetRowCellValue(grvDanhSachPhong.FocusedRowHandle, "Gio_bat_dau", String.Empty)
                    SetViewLich()
                    Exit Sub
                Else
                    ' On Yes, the slot is cleared in the database and the grid in the current
                    ' scope before the view is redrawn.
                    RemoveTuTiet(drPhong)
                    SetViewLich()
                    Exit Sub
                End If
            End If
            Dim so_tiet As Integer = 0
            Dim Ngay_thi As DateTime
            ' Ngay_thi keeps its default value (01/01/0001) when the cell is not a date or holds
            ' that default. The checks further down use this to skip rooms with no date.
            If IsDate(drPhong("Ngay_thi").ToString) Then
                If CDate(drPhong("Ngay_thi").ToString).ToString("dd/MM/yyyy") <> "01/01/0001" Then
                    Ngay_thi = CDate(drPhong("Ngay_thi").ToString)
                End If
            End If
            ' So_tiet stays 0 when the cell is not numeric. Math.Max below then treats the exam as
            ' one period long.
            If IsNumeric(drPhong("So_tiet").ToString) Then
                so_tiet = CInt(drPhong("So_tiet").ToString)
            End If
            ' The exam ends with its last period, Tiet + So_tiet - 1 (mdtTiet holds it one lower).
            Dim drTietKetThuc As DataRow() = mdtTiet.Select("Tiet = " & Tiet + Math.Max(so_tiet, 1) - 2)
            ' If no matching period row exists, GioKetThuc keeps the end time of the start period
            ' taken from the lookup.
            If drTietKetThuc.Length > 0 Then GioKetThuc = drTietKetThuc(0)("Gio_ket_thuc_code")
            Dim ID_dot_thi_phong As Integer = drPhong("ID_dot_thi_phong")

            ' Because the condition uses Or, the clash checks run if either checkbox is unchecked.
            ' Only with both checked is the slot saved without checks.
            If chkCheckTrung.Checked = False Or chkCheckTrungLichThi.Checked = False Then
                ' A room with no date, no period or no length skips every check and goes straight
                ' to SetTuTiet.
                If Ngay_thi.ToString("dd/MM/yyyy") <> "01/01/0001" And Tiet > 0 And so_tiet > 0 Then
                    ' Each clash below shows a notice and clears the slot through RemoveTuTiet, so
                    ' the new period is never saved. Without per-room mode, this also clears the
                    ' sibling rooms.
                    If IsNumeric(drPhong("ID_cb_coi_thi1").ToString) Then
                        If CheckTrungGiaoVien1(drPhong("ID_cb_coi_thi1"), Ngay_thi, GioBatDau, GioKetThuc, ID_dot_thi_phong) Then
                            mdlMsg.Thongbao("Giáo viên 1 đã trùng lịch", vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
                            RemoveTuTiet(drPhong) : Exit Sub
                        End If
                    End If
                    If IsNumeric(drPhong("ID_cb_coi_thi2").ToString) Then
                        If CheckTrungGiaoVien2(drPhong("ID_cb_coi_thi2"), Ngay_thi, GioBatDau, GioKetThuc, ID_dot_thi_phong) Then
                            mdlMsg.Thongbao("Giáo viên 2 đã trùng lịch", vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
                            RemoveTuTiet(drPhong) : Exit Sub
                        End If
                    End If
                    If IsNumeric(drPhong("ID_phong").ToString) Then
                        If CheckTrungPhong(drPhong("ID_phong"), Ngay_thi, GioBatDau, GioKetThuc, ID_dot_thi_phong) Then
                            mdlMsg.Thongbao("Phòng học đã trùng lịch", vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
                            RemoveTuTiet(drPhong) : Exit Sub
                        End If
                    End If
                    ' Student clash checks run only when Si_so_da_chia is a positive number. Rooms
                    ' with no candidates assigned go straight to saving.
                    If IsNumeric(drPhong("Si_so_da_chia").ToString) Then
                        If CDbl(drPhong("Si_so_da_chia").ToString) > 0 Then

                            Dim ngayInt As Integer = mdlCommon.ConvertDateToInteger(Ngay_thi)
                            'Lấy mảng ID_dot_thi_phong theo từng đợt thi
                            Dim str_ID_dot_thi_phongs As String = ""
                            ' The ID list sets which rooms' candidates are checked and which rooms
                            ' are left out of the exam query. It uses the same grouping that
                            ' SetTuTiet applies.
                            If chkChoPhepXepLichTheoTungPhong.Checked Then
                                str_ID_dot_thi_phongs = drPhong("ID_dot_thi_phong")
                            Else
                                For i As Integer = 0 To grvDanhSachPhong.DataRowCount - 1
                                    If grvDanhSachPhong.GetRowCellValue(i, "ID_dot_thi") = drPhong("ID_dot_thi") _
                                        And grvDanhSachPhong.GetRowCellValue(i, "ID_mons") = drPhong("ID_mons") And grvDanhSachPhong.GetRowCellValue(i, "ID_thanh_phan_thi") = drPhong("ID_thanh_phan_thi") And grvDanhSachPhong.GetRowCellValue(i, "Group") = drPhong("Group") _
                                        Then
                                        ' The list is built with a trailing comma, for example
                                        ' "12,15,", and the comma is cut off below to give "12,15"
                                        ' for the SQL IN clauses.
                                        str_ID_dot_thi_phongs &= grvDanhSachPhong.GetRowCellValue(i, "ID_dot_thi_phong") & ","
                                    End If
                                Next
                                If str_ID_dot_thi_phongs.Length > 0 Then
                                    str_ID_dot_thi_phongs = str_ID_dot_thi_phongs.Substring(0, str_ID_dot_thi_phongs.Length - 1)
                                End If
                            End If

                            ' Unchecking chkCheckTrungLichThi turns on the check against other
                            ' exams on the same date.
                            If chkCheckTrungLichThi.Checked = False Then
                                ' This finds candidates of these rooms who sit in another room on
                                ' the same date, where that exam's span overlaps the new span. The
                                ' rooms being scheduled are left out by NOT IN. A span ends at
                                ' slot Tu_tiet + So_tiet - 1, so Tu_tiet 2 with So_tiet 3 covers
                                ' slots 2 to 4. The whole new span, from start to end, is tested
                                ' against the other span.
                                Dim tableTrungLichThi = ESSConnect.Connect.SelectTable(" SELECT d.Ten_mon, a.Ten_phong, a.Ngay_thi, tg.Gio_bat_dau, l.Ten_lop, c.Ma_sv, c.Ho_ten  FROM TCT_DotThi_Phong a JOIN 
TCT_DotThi_ThiSinh b ON b.ID_dot_thi_phong = a.ID_dot_thi_phong LEFT JOIN 
dmGioThi tg ON tg.Tiet = a.Tu_tiet LEFT JOIN 
dmGioThi dg ON dg.Tiet = (a.Tu_tiet + a.So_tiet -1) And a.Tu_tiet > -1 JOIN 
STU_HoSoSinhVien c ON c.ID_sv = b.ID_sv JOIN 
STU_DanhSach ds ON c.ID_sv = ds.ID_sv JOIN 
STU_Lop l ON l.ID_lop = ds.ID_lop JOIN 
dmMonHoc d ON a.ID_mons = d.ID_mon 
WHERE a.ID_dot_thi_phong NOT IN (" & str_ID_dot_thi_phongs & ") AND 
b.ID_sv IN (SELECT ID_sv FROM TCT_DotThi_ThiSinh WHERE ID_dot_thi_phong IN (" & str_ID_dot_thi_phongs & ")) AND 
CONVERT(DATE,a.Ngay_thi) = '" & mdlCommon.ConvertDateToStringSql(Ngay_thi) & "' AND 
CONVERT(INT,tg.Gio_bat_dau_code) <= " & GioKetThuc & " AND 
CONVERT(INT,dg.Gio_ket_thuc_code) >= " & GioBatDau & " ORDER BY d.Ten_mon, a.Ten_phong, a.Ngay_thi, tg.Gio_bat_dau, l.Ten_lop, c.Ma_sv, c.Ho_ten", False, ESSConnect.CacheConnect.CacheExpiryTime.FiveMinutes)
                                ' Any overlapping row blocks saving. The user may export the
                                ' details to Excel, and the handler then exits with the slot
                                ' unchanged.
                                If tableTrungLichThi.Rows.Count > 0 Then
                                    If MessageBox.Show("Có sinh viên trùng với lịch thi môn " & mdlCommon.GetTableList(tableTrungLichThi, "Ten_mon") & ". Nhấn Yes để xuất chi tiết, nhấn No để thoát.", "Thông báo", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.Yes Then
                                        mdlCommon.ExportDataTableToExcel(tableTrungLichThi)
                                    End If
                                    Exit Sub
                                End If
                            End If

                            ' Unchecking chkCheckTrung turns on the check against the candidates'
                            ' timetabled classes.
                            If chkCheckTrung.Checked = False Then
                                ' This finds candidates who have a class on the weekday given by
                                ' ngayInt, whose date range holds the exam date and whose period
                                ' span overlaps the new span. It uses the same start and end rule
                                ' as the exam query, on dmGioHoc.
                                Dim tableTrungLich As DataTable = ESSConnect.Connect.SelectTable("SELECT mh.Ten_mon, b.Ten_lop_hp, (d.Thu +2) AS Thu, (d.Tiet +1) AS Tiet, d.Tu_tuan, d.Den_tuan, l.Ten_lop, e.Ma_sv, e.Ho_ten
FROM STU_DanhSachLopTinChi a JOIN 
PLAN_LopTinChi_TC b ON b.ID_lop_tc = a.ID_lop_tc JOIN 
PLAN_MonTinChi_TC c ON c.ID_mon_tc = b.ID_mon_tc JOIN 
PLAN_SukiensTinChi_TC d ON d.ID_lop_tc = b.ID_lop_tc LEFT JOIN 
dmGioHoc tg ON tg.Tiet = d.Tiet LEFT JOIN 
dmGioHoc dg ON dg.Tiet = (d.Tiet + d.So_tiet -1) AND d.Tiet > -1 JOIN 
STU_HoSoSinhVien e ON e.ID_sv = a.ID_sv JOIN
STU_DanhSach ds ON e.ID_sv = ds.ID_sv JOIN 
STU_Lop l ON l.ID_lop = ds.ID_lop JOIN 
dmMonHoc mh ON mh.ID_mon = c.ID_mon 
WHERE a.ID_sv IN (SELECT ID_sv FROM TCT_DotThi_ThiSinh WHERE ID_dot_thi_phong IN (" & str_ID_dot_thi_phongs & ")) AND d.Thu = " & ngayInt & " AND d.Tu_ngay <= '" & mdlCommon.ConvertDateToStringSql(Ngay_thi) & "' AND d.Den_ngay >= '" & mdlCommon.ConvertDateToStringSql(Ngay_thi) & "' AND CONVERT(INT,tg.Gio_bat_dau_code) <= " & GioKetThuc & " AND CONVERT(INT,dg.Gio_ket_thuc_code) >= " & GioBatDau & "
ORDER BY mh.Ten_mon, b.Ten_lop_hp", False, ESSConnect.CacheConnect.CacheExpiryTime.FiveMinutes)
                                ' A class clash blocks the save in the same way as an exam clash:
                                ' the details can be exported, then the handler exits.
                                If tableTrungLich.Rows.Count > 0 Then
                                    If MessageBox.Show("Có sinh viên trùng với lịch học môn " & mdlCommon.GetTableList(tableTrungLich, "Ten_mon") & ". Nhấn Yes để xuất chi tiết, nhấn No để thoát.", "Thông báo", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.Yes Then
                                        mdlCommon.ExportDataTableToExcel(tableTrungLich)
                                    End If
                                    Exit Sub
                                End If
                            End If
                        End If
                    End If
                End If
            End If

            ' This is reached only when no check blocked the slot. The integer time codes are
            ' passed into SetTuTiet's string parameters.
            SetTuTiet(drPhong, Tiet, GioBatDau, GioKetThuc, GioBatDauDisplay)
            SetViewLich()
        Catch ex As Exception
            ' Any exception ends the handler with a notice. Steps already run, such as a
            ' RemoveTuTiet call, are not rolled back.
            mdlMsg.Thongbao(ex.Message, vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            DevExpress.XtraSplashScreen.SplashScreenManager.CloseForm(False)
        End Try
    End Sub
    ''' <summary>
    ''' Saves the slot to the database and the grid. The scope is either the focused room or the
    ''' whole exam group, following chkChoPhepXepLichTheoTungPhong. Exceptions are caught and
    ''' shown as a message, and the caller still refreshes the view.
    ''' </summary>
    Private Sub SetTuTiet(row As DataRow, Tiet As Integer, GioBatDau As String, GioKetThuc As String, GioBatDauDisplay As String)
        Try
            If chkChoPhepXepLichTheoTungPhong.Checked Then
                ' The database stores Tiet - 1 while the grid shows Tiet. For example, period 3 is
                ' saved as Tu_tiet '2', which matches the one-lower numbering that the clash
                ' queries join on.
                ESSConnect.Connect.Execute("UPDATE TCT_DotThi_Phong SET Tu_tiet = '" & Tiet - 1 & "' WHERE ID_dot_thi_phong = " & row("ID_dot_thi_phong"))
                ' In per-room mode, only the focused grid row is updated to match the single
                ' database row.
                grvDanhSachPhong.SetRowCellValue(grvDanhSachPhong.FocusedRowHandle, "Tu_tiet", Tiet)
                grvDanhSachPhong.SetRowCellValue(grvDanhSachPhong.FocusedRowHandle, "Gio_bat_dau_code", GioBatDau)
                grvDanhSachPhong.SetRowCellValue(grvDanhSachPhong.FocusedRowHandle, "Gio_ket_thuc_code", GioKetThuc)
                grvDanhSachPhong.SetRowCellValue(grvDanhSachPhong.FocusedRowHandle, "Gio_bat_dau", GioBatDauDisplay)
            Else

                ' ID_mons is quoted, with apostrophes doubled. The other three keys go into the
                ' SQL text as they are.
                ESSConnect.Connect.Execute("UPDATE TCT_DotThi_Phong SET Tu_tiet = '" & Tiet - 1 & "' WHERE ID_dot_thi = " & row("ID_dot_thi") & " AND ID_mons = '" & row("ID_mons").ToString.Replace("'", "''") & "' AND ID_thanh_phan_thi = " & row("ID_thanh_phan_thi") & " AND [Group] = " & row("Group"))
                ' Grid rows are matched on the same four keys as the UPDATE, so the grid shows
                ' what the database now holds.
                For i As Integer = 0 To grvDanhSachPhong.DataRowCount - 1
                    If grvDanhSachPhong.GetRowCellValue(i, "ID_dot_thi") = row("ID_dot_thi") And grvDanhSachPhong.GetRowCellValue(i, "ID_mons") = row("ID_mons") And grvDanhSachPhong.GetRowCellValue(i, "ID_thanh_phan_thi") = row("ID_thanh_phan_thi") And grvDanhSachPhong.GetRowCellValue(i, "Group") = row("Group") Then
                        grvDanhSachPhong.SetRowCellValue(i, "Tu_tiet", Tiet)
                        grvDanhSachPhong.SetRowCellValue(i, "Gio_bat_dau_code", GioBatDau)
                        grvDanhSachPhong.SetRowCellValue(i, "Gio_ket_thuc_code", GioKetThuc)
                        grvDanhSachPhong.SetRowCellValue(i, "Gio_bat_dau", GioBatDauDisplay)
                    End If
                Next
            End If
        Catch ex As Exception

            mdlMsg.Thongbao(ex.Message, vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Clears the starting period in the same scope as SetTuTiet. The database gets NULL and the
    ''' grid cells get empty strings, so the lookup shows no slot.
    ''' </summary>
    Private Sub RemoveTuTiet(row As DataRow)
        Try
            If chkChoPhepXepLichTheoTungPhong.Checked Then
                ESSConnect.Connect.Execute("UPDATE TCT_DotThi_Phong SET Tu_tiet = NULL WHERE ID_dot_thi_phong = " & row("ID_dot_thi_phong"))
                grvDanhSachPhong.SetRowCellValue(grvDanhSachPhong.FocusedRowHandle, "Tu_tiet", String.Empty)
                grvDanhSachPhong.SetRowCellValue(grvDanhSachPhong.FocusedRowHandle, "Gio_bat_dau_code", String.Empty)
                grvDanhSachPhong.SetRowCellValue(grvDanhSachPhong.FocusedRowHandle, "Gio_ket_thuc_code", String.Empty)
                grvDanhSachPhong.SetRowCellValue(grvDanhSachPhong.FocusedRowHandle, "Gio_bat_dau", String.Empty)
            Else
                ' The group-wide clear uses the same four-key WHERE clause as SetTuTiet, so a
                ' clash found for one room clears all its sibling rooms when per-room mode is off.
                ESSConnect.Connect.Execute("UPDATE TCT_DotThi_Phong SET Tu_tiet = NULL WHERE ID_dot_thi = " & row("ID_dot_thi") & " AND ID_mons = '" & row("ID_mons").ToString.Replace("'", "''") & "' AND ID_thanh_phan_thi = " & row("ID_thanh_phan_thi") & " AND [Group] = " & row("Group"))
                For i As Integer = 0 To grvDanhSachPhong.DataRowCount - 1
                    If grvDanhSachPhong.GetRowCellValue(i, "ID_dot_thi") = row("ID_dot_thi") And grvDanhSachPhong.GetRowCellValue(i, "ID_mons") = row("ID_mons") And grvDanhSachPhong.GetRowCellValue(i, "ID_thanh_phan_thi") = row("ID_thanh_phan_thi") And grvDanhSachPhong.GetRowCellValue(i, "Group") = row("Group") Then
                        grvDanhSachPhong.SetRowCellValue(i, "Tu_tiet", String.Empty)
                        grvDanhSachPhong.SetRowCellValue(i, "Gio_bat_dau_code", String.Empty)
                        grvDanhSachPhong.SetRowCellValue(i, "Gio_ket_thuc_code", String.Empty)
                        grvDanhSachPhong.SetRowCellValue(i, "Gio_bat_dau", String.Empty)
                    End If
                Next
            End If
        Catch ex As Exception

            mdlMsg.Thongbao(ex.Message, vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Writes an exam date in the same scope as SetTuTiet. The date is formatted by
    ''' ConvertDateToStringSql for the database and stored in the grid as a DateTime.
    ''' </summary>
    Private Sub SetNgayThi(row As DataRow, Ngay As DateTime)
        Try
            If chkChoPhepXepLichTheoTungPhong.Checked Then
                ESSConnect.Connect.Execute("UPDATE TCT_DotThi_Phong SET Ngay_thi = '" & mdlCommon.ConvertDateToStringSql(Ngay) & "' WHERE ID_dot_thi_phong = " & row("ID_dot_thi_phong"))
                grvDanhSachPhong.SetRowCellValue(grvDanhSachPhong.FocusedRowHandle, "Ngay_thi", Ngay)
            Else
                ' Every room of the group gets the same date, so grouped rooms keep a shared date
                ' as well as a shared period.
                ESSConnect.Connect.Execute("UPDATE TCT_DotThi_Phong SET Ngay_thi = '" & mdlCommon.ConvertDateToStringSql(Ngay) & "' WHERE ID_dot_thi = " & row("ID_dot_thi") & " AND ID_mons = '" & row("ID_mons").ToString.Replace("'", "''") & "' AND ID_thanh_phan_thi = " & row("ID_thanh_phan_thi") & " AND [Group] = " & row("Group"))
                For i As Integer = 0 To grvDanhSachPhong.DataRowCount - 1
                    If grvDanhSachPhong.GetRowCellValue(i, "ID_dot_thi") = row("ID_dot_thi") And grvDanhSachPhong.GetRowCellValue(i, "ID_mons") = row("ID_mons") And grvDanhSachPhong.GetRowCellValue(i, "ID_thanh_phan_thi") = row("ID_thanh_phan_thi") And grvDanhSachPhong.GetRowCellValue(i, "Group") = row("Group") Then
                        grvDanhSachPhong.SetRowCellValue(i, "Ngay_thi", Ngay)
                    End If
                Next
            End If
        Catch ex As Exception
            ' Failures are shown and swallowed, and the grid rows already updated before the error
            ' keep their new values.
            mdlMsg.Thongbao(ex.Message, vbInformation, "Thông báo", ContentAlignment.MiddleCenter)

        End Try
    End Sub


End Class
