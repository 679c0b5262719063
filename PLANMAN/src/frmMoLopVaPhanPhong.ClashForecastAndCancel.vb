' Adds bulk actions for the credit classes checked in the Chon column of the grid bound to
' bgrvDanhSach, plus a select-all handler for that column. Each action copies the grid's DataView
' to a table, drops the unchecked rows and then works per class. The actions are a per-student
' timetable clash scan that writes results to Plan_QuetLichSinhVien, a normalisation step limited
' to three listed user names, and cancellation of classes with a typed reason. The term in
' mKy_dang_ky scopes the queries and business objects, and errors in the three actions are shown
' through Thongbao.
Imports ESS.Bussines
Imports DevExpress.Utils
Imports ESS.Objects
Imports System.Runtime.InteropServices
Imports ESSConnect

Partial Public Class frmMoLopVaPhanPhong
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' For each checked class, scans every active student's registered sections in the term and
    ''' measures how many scheduled periods of each section collide with the student's other
    ''' sections. It then stores or clears one result row per student and section.
    ''' </summary>
    Private Sub btnDuBaoTrungLichChoSinhVien_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnDuBaoTrungLichChoSinhVien.ItemClick
        Try
            Dim dtTable As DataTable
            ' ToTable gives a separate copy, so removing unchecked rows below does not touch the
            ' grid's data.
            dtTable = CType(bgrvDanhSach.DataSource, DataView).ToTable

            ' Iterates backwards so that removing row i does not shift the rows still to be
            ' visited.
            For i As Integer = dtTable.Rows.Count - 1 To 0 Step -1
                If Not dtTable.Rows(i).Item("Chon") Then
                    dtTable.Rows.Remove(dtTable.Rows(i))
                End If
            Next

            If dtTable.Rows.Count > 0 Then
                If MessageBox.Show("Thao tác này sẽ quét lịch của từng sinh viên trong lớp tín chỉ để tính toán số tiết trùng lịch, phần trăm trùng. Thao tác này sẽ hơi lâu, nếu chạy nhiều lớp, khuyến nghị lên chạy buổi tối", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    ' The wait form appears only after the user confirms, and the Finally block
                    ' closes it on every exit.
                    SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
                    SplashScreenManager.Default.SetWaitFormDescription("Đang khởi tạo dữ liệu...")


                    ' Loaded once for the whole run, so every later lookup is an in-memory
                    ' DataTable.Select. The filter drops events with a negative weekday or period,
                    ' or zero periods or weeks, so the week and period arithmetic below only sees
                    ' positive values.
                    Dim dtThoi_khoa_bieu = Connect.SelectTable(" SELECT a.*, b.Ten_lop_hp FROM PLAN_SukiensTinChi_TC a JOIN  PLAN_LopTinChi_TC b ON b.ID_lop_tc = a.ID_lop_tc JOIN  PLAN_MonTinChi_TC c ON c.ID_mon_tc = b.ID_mon_tc  WHERE c.Ky_dang_ky = " & mKy_dang_ky & " AND a.Thu >=0 AND a.Tiet >=0 AND a.So_tiet >0 AND a.Tu_tuan > 0 AND a.Den_tuan > 0")
                    For i As Integer = 0 To dtTable.Rows.Count - 1
                        SplashScreenManager.Default.SetWaitFormCaption("Tiến độ lớp: " & (i + 1) & " / " & dtTable.Rows.Count)
                        Dim dr As DataRow = dtTable.Rows(i)

                        Dim ID_lop_tc As Integer = dr.Item("ID_lop_tc")
                        ' Huy_dang_ky = 0 keeps only registrations that are still active.
                        Dim dtSinh_vien_trong_lop As DataTable = Connect.SelectTable("SELECT * FROM STU_DanhSachLopTinChi WHERE ID_lop_tc = " & ID_lop_tc & " AND Huy_dang_ky = 0")

                        For j As Integer = 0 To dtSinh_vien_trong_lop.Rows.Count - 1
                            SplashScreenManager.Default.SetWaitFormDescription("Tiến độ sv trong lớp: " & (j + 1) & " / " & dtSinh_vien_trong_lop.Rows.Count)
                            Dim sv As DataRow = dtSinh_vien_trong_lop.Rows(j)
                            ' Lists each section the student holds this term, skipping cancelled
                            ' registrations and cancelled sections (Huy_lop). The ID is embedded
                            ' with its single quotes doubled.
                            Dim dtThoi_khoa_bieu_sinh_vien As DataTable = Connect.SelectTable(" SELECT DISTINCT a.ID_sv,a.ID_lop_tc,b.Ten_lop_hp FROM STU_DanhSachLopTinChi a JOIN  PLAN_LopTinChi_TC b ON b.ID_lop_tc = a.ID_lop_tc JOIN  PLAN_MonTinChi_TC c ON c.ID_mon_tc = b.ID_mon_tc  WHERE a.ID_sv = '" & sv("ID_sv").ToString().Replace("'", "''") & "' AND a.Huy_dang_ky = 0 AND c.Ky_dang_ky = " & mKy_dang_ky & " AND b.Huy_lop = 0")
                            ' This list becomes the IN list of the clash filter below, so only the
                            ' student's own sections can be matched.
                            Dim Cac_lop_tin_chi_dang_ky As String = GetTableList(dtThoi_khoa_bieu_sinh_vien, "ID_lop_tc")
                            ' Every section of the student is scored, not only the checked class.
                            ' A student found in several checked classes is rescanned and their
                            ' rows are rewritten each time.
                            For k As Integer = 0 To dtThoi_khoa_bieu_sinh_vien.Rows.Count - 1
                                Dim dr_dang_ky As DataRow = dtThoi_khoa_bieu_sinh_vien.Rows(k)
                                ' These totals start fresh for each section, so each stored result
                                ' describes one student and one section.
                                Dim Tong_so_tiet As Integer = 0
                                Dim Tong_so_tiet_trung As Integer = 0
                                Dim Noi_dung_trung_lich As String = ""
                                ' All timetable events of the section being scored.
                                Dim drTHoi_khoa_bieu_lop As DataRow() = dtThoi_khoa_bieu.Select("ID_lop_tc = " & dr_dang_ky.Item("ID_lop_tc"))
                                For L As Integer = 0 To drTHoi_khoa_bieu_lop.Count - 1
                                    ' Scheduled periods are the event's periods times its
                                    ' inclusive week count. For example, 3 periods over weeks 1 to
                                    ' 15 add 3 × 15 = 45.
                                    Tong_so_tiet += drTHoi_khoa_bieu_lop(L).Item("So_tiet") * (drTHoi_khoa_bieu_lop(L).Item("Den_tuan") - drTHoi_khoa_bieu_lop(L).Item("Tu_tuan") + 1)

                                    Dim Tiet As Integer = drTHoi_khoa_bieu_lop(L).Item("Tiet")
                                    Dim So_tiet As Integer = drTHoi_khoa_bieu_lop(L).Item("So_tiet")
                                    ' Last period, inclusive. For example, Tiet 4 with So_tiet 3
                                    ' gives 6.
                                    Dim Tiet_den As Integer = Tiet + So_tiet - 1
                                    Dim Thu As Integer = drTHoi_khoa_bieu_lop(L).Item("Thu")
                                    Dim Tu_tuan As Integer = drTHoi_khoa_bieu_lop(L).Item("Tu_tuan")
                                    Dim Den_tuan As Integer = drTHoi_khoa_bieu_lop(L).Item("Den_tuan")

                                    ' This matches other sections of the same student on the same
                                    ' weekday whose period span overlaps this event's periods,
                                    ' and whose weeks overlap in one of the four listed ways.
                                    Dim drTrung_lich As DataRow() = dtThoi_khoa_bieu.Select(" ID_lop_tc IN (" & Cac_lop_tin_chi_dang_ky & ") AND ID_lop_tc <> " & dr_dang_ky.Item("ID_lop_tc") & " AND " &
                                                                                            " Thu = " & Thu & " AND Tiet <= " & Tiet_den & " AND " & Tiet & " <= (Tiet + So_tiet -1) AND " &
                                                                                            " ( " &
                                                                                              " (Tu_tuan <= " & Tu_tuan & " And Den_tuan >= " & Tu_tuan & ") Or " &
                                                                                              " (Tu_tuan <= " & Den_tuan & " And Den_tuan >= " & Den_tuan & ") Or " &
                                                                                              " (Tu_tuan >= " & Tu_tuan & " And Den_tuan <=" & Den_tuan & ") Or " &
                                                                                              " (Tu_tuan <= " & Tu_tuan & " And Den_tuan >= " & Den_tuan & ") " &
                                                                                          " )")
                                    ' Each matching event of another section adds its own weeks ×
                                    ' periods product. A section with several clashing events
                                    ' therefore adds several products.
                                    For m As Integer = 0 To drTrung_lich.Count - 1
                                        Dim Tiet_trung As Integer = drTrung_lich(m).Item("Tiet")
                                        Dim So_tiet_trung As Integer = drTrung_lich(m).Item("So_tiet")
                                        Dim Tiet_den_trung As Integer = Tiet_trung + So_tiet_trung - 1
                                        Dim Thu_trung As Integer = drTrung_lich(m).Item("Thu")
                                        Dim Tu_tuan_trung As Integer = drTrung_lich(m).Item("Tu_tuan")
                                        Dim Den_tuan_trung As Integer = drTrung_lich(m).Item("Den_tuan")

                                        Dim Tong_so_tuan As Integer = 0
                                        Dim Tong_so_tiet_2 As Integer = 0
                                        ' Weeks counted for the clash. For example, this event
                                        ' runs weeks 1–15 and the other runs weeks 5–20, so the
                                        ' first branch gives 15 - 5 + 1 = 11. If no branch
                                        ' matches, the count stays 0 and the pair adds nothing.
                                        If (Tu_tuan_trung >= Tu_tuan And Tu_tuan_trung <= Den_tuan) Then
                                            Tong_so_tuan = Math.Min(Den_tuan, Den_tuan_trung) - Tu_tuan_trung + 1
                                        ElseIf (Tu_tuan <= Den_tuan_trung And Den_tuan_trung <= Den_tuan) Then
                                            ' Reached when the other range starts before this one
                                            ' but ends inside it. For example, this event runs
                                            ' weeks 5 to 20 and the other runs 1 to 10, giving 10
                                            ' - 5 + 1 = 6.
                                            Tong_so_tuan = Den_tuan_trung - Tu_tuan + 1
                                        ElseIf (Tu_tuan_trung <= Tu_tuan And Den_tuan <= Den_tuan_trung) Then
                                            ' The other range covers this one entirely, so all of
                                            ' this event's weeks count.
                                            Tong_so_tuan = Den_tuan - Tu_tuan + 1
                                        ElseIf (Tu_tuan_trung >= Tu_tuan And Den_tuan >= Den_tuan_trung) Then
                                            Tong_so_tuan = Den_tuan_trung - Tu_tuan_trung + 1
                                        End If

                                        ' Periods counted for the clash. For example, both start
                                        ' at period 1 and both run 3 periods (Tiet_den 3),
                                        ' so the result is 3 - 1 + 1 = 3. If no branch matches, it
                                        ' stays 0.
                                        If Tiet_trung >= Tiet And Tiet_trung <= Tiet_den Then
                                            Tong_so_tiet_2 = Math.Min(Tiet_den, Tiet_den_trung) - Tiet_trung + 1
                                        ElseIf Tiet <= Tiet_den_trung And Tiet_den_trung <= Tiet_den Then
                                            ' For example, this event runs periods 4 to 6 and the
                                            ' other runs 1 to 5. Since 1 < 4, the first branch
                                            ' fails and this one gives 5 - 4 + 1 = 2.
                                            Tong_so_tiet_2 = Tiet_den_trung - Tiet + 1
                                        ElseIf Tiet_trung <= Tiet And Tiet_den <= Tiet_den_trung Then
                                            Tong_so_tiet_2 = Tiet_den - Tiet + 1
                                        ElseIf Tiet_trung >= Tiet And Tiet_den >= Tiet_den_trung Then
                                            Tong_so_tiet_2 = Tiet_den_trung - Tiet_trung + 1
                                        End If
                                        ' Adds one detail line per clashing pair of events, naming
                                        ' both sections and showing weeks, periods and their
                                        ' product.
                                        Noi_dung_trung_lich &= dr_dang_ky.Item("Ten_lop_hp") & " trùng " & drTrung_lich(m).Item("Ten_lop_hp") & " : (tuần trùng x tiết trùng) " & Tong_so_tuan & "x" & Tong_so_tiet_2 & "=" & Tong_so_tuan * Tong_so_tiet_2 & " tiết" & vbNewLine
                                        Tong_so_tiet_trung += Tong_so_tuan * Tong_so_tiet_2
                                    Next
                                Next
                                ' Tong_so_tiet is positive whenever a clash was found, because a
                                ' clash needs at least one event, so the division below has a
                                ' nonzero divisor.
                                If Tong_so_tiet_trung > 0 Then
                                    ' Puts a header with today's date, the clash ratio and the
                                    ' percentage before the detail lines. For example, 9 clashing
                                    ' periods out of 45 gives "9/45 (20%)", rounded to 2 decimals
                                    ' with midpoints away from zero.
                                    Noi_dung_trung_lich = "T.gian: " & Now.ToString("dd/MM/yyyy") & " - Kq: " & Tong_so_tiet_trung & "/" & Tong_so_tiet & " (" & Math.Round((Tong_so_tiet_trung / Tong_so_tiet * 100), 2, MidpointRounding.AwayFromZero) & "%) - C.tiết: " & vbNewLine & Noi_dung_trung_lich
                                    ' Upsert keyed on ID_sv and ID_lop_tc. An existing row gets a
                                    ' new scan date and text, otherwise a row is inserted. The N
                                    ' prefix keeps the Vietnamese text as Unicode, and single
                                    ' quotes in values are doubled.
                                    Connect.Execute("IF EXISTS(SELECT ID_sv FROM Plan_QuetLichSinhVien WHERE ID_sv = '" & dr_dang_ky.Item("ID_sv").ToString().Replace("'", "''") & "' AND ID_lop_tc = " & dr_dang_ky.Item("ID_lop_tc") & ") " &
                                                    "    BEGIN " &
                                                    "        UPDATE Plan_QuetLichSinhVien SET Ngay_quet = GETDATE(), Ket_qua = N'" & Noi_dung_trung_lich.Replace("'", "''") & "' WHERE ID_sv = '" & dr_dang_ky.Item("ID_sv").ToString().Replace("'", "''") & "' AND ID_lop_tc = " & dr_dang_ky.Item("ID_lop_tc") & " " &
                                                    "    END " &
                                                    "ELSE " &
                                                    "    BEGIN " &
                                                    "        INSERT INTO Plan_QuetLichSinhVien(ID_sv,ID_lop_tc,Ngay_quet,Ket_qua) VALUES ('" & dr_dang_ky.Item("ID_sv").ToString().Replace("'", "''") & "'," & dr_dang_ky.Item("ID_lop_tc") & ",GETDATE(),N'" & Noi_dung_trung_lich.Replace("'", "''") & "') " &
                                                    "    END")
                                Else
                                    ' A section with no clash has any earlier result deleted, so
                                    ' the table only holds sections that clash in the latest scan.
                                    Connect.Execute("DELETE PLAN_QuetLichSinhVien WHERE ID_sv = '" & dr_dang_ky.Item("ID_sv").ToString().Replace("'", "''") & "' AND ID_lop_tc = " & dr_dang_ky.Item("ID_lop_tc") & "")

                                End If
                            Next
                        Next
                    Next
                    ' Reported only after every checked class has been processed. Any exception
                    ' jumps to the Catch instead.
                    Thongbao("Thành công", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)

                End If
            Else
                Thongbao("Bạn chưa chọn lớp tín chỉ nào", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            ' Runs on every exit, including when no class was checked or the user answered No and
            ' no wait form was shown.
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    ''' <summary>
    ''' Sets the Chon value of the bound rows to the select-all checkbox state, but only for rows
    ''' whose ID_lop_tc appears in the table from GetFilteredGirdView.
    ''' </summary>
    Private Sub chkChonAll_CheckedChanged(sender As Object, e As EventArgs) Handles chkChonAll.CheckedChanged
        Try
            Dim dv As DataView = bgrvDanhSach.DataSource
            ' Taken as a separate table so the loop can look up IDs while writing to the bound
            ' view.
            Dim dtTable As DataTable = GetFilteredGirdView(bgrvDanhSach).ToTable
            For i As Integer = 0 To dv.Count - 1
                ' Rows are matched by ID_lop_tc. Rows with no match keep their current Chon value.
                Dim dr As DataRow() = dtTable.Select("ID_lop_tc = " & dv(i).Item("ID_lop_tc"))
                ' Writes through the bound DataView, so the grid shows the new check state.
                If dr.Length > 0 Then dv(i).Item("Chon") = chkChonAll.Checked
            Next
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Runs two business steps on each checked class, in order: ChuanHoaMonTinChi_New and then
    ''' CapNhatPhamViDangKy. It shows progress but no completion message.
    ''' </summary>
    Private Sub btnChuanHoaMonTinChi_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnChuanHoaMonTinChi.ItemClick
        Try
            Dim dtTable As DataTable
            dtTable = CType(bgrvDanhSach.DataSource, DataView).ToTable

            For i As Integer = dtTable.Rows.Count - 1 To 0 Step -1
                If Not dtTable.Rows(i).Item("Chon") Then
                    dtTable.Rows.Remove(dtTable.Rows(i))
                End If
            Next

            If dtTable.Rows.Count > 0 Then
                ' The user name is lower-cased before comparison, so the check against the three
                ' listed names ignores case.
                If "quantrivien,admin,sysmanager".Split(","c).Contains(gobjUser.UserName.ToLower) Then
                    ' A single business object for the current term serves every checked class in
                    ' the loop.
                    Dim objThoiKhoaBieu As New ESS.Bussines.ThoiKhoaBieu_OISP(mKy_dang_ky, 0, 0, 0, True)
                    SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
                    For i As Integer = 0 To dtTable.Rows.Count - 1
                        SplashScreenManager.Default.SetWaitFormDescription("Chuẩn hóa: " & (i + 1) & " / " & dtTable.Rows.Count)
                        Dim ID_lop_tc = dtTable.Rows(i).Item("ID_lop_tc")
                        ' Runs before CapNhatPhamViDangKy for the same class. Both calls receive
                        ' the ID as read from the row.
                        objThoiKhoaBieu.ChuanHoaMonTinChi_New(ID_lop_tc)
                        objThoiKhoaBieu.CapNhatPhamViDangKy(ID_lop_tc, Nothing)
                    Next
                Else
                    Thongbao("Chức năng này chỉ cho quản trị", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End If
            Else
                Thongbao("Bạn chưa chọn lớp tín chỉ nào", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            ' Closes the wait form on every exit, including when the permission check failed
            ' before it was shown.
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    ''' <summary>
    ''' Marks each checked class as cancelled with a reason the user types, logs each cancellation
    ''' and reloads the grid.
    ''' </summary>
    Private Sub btnHuyLopTinChi_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnHuyLopTinChi.ItemClick
        Try
            ' A locked term blocks the whole action before any rows are examined.
            If GetLockKyDangKy(mKy_dang_ky) Then
                MessageBox.Show("Dữ liệu đang được khóa, bạn không thể chỉnh sửa", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return
            End If
            Dim dtTable As DataTable
            dtTable = CType(bgrvDanhSach.DataSource, DataView).ToTable

            For i As Integer = dtTable.Rows.Count - 1 To 0 Step -1
                If Not dtTable.Rows(i).Item("Chon") Then
                    dtTable.Rows.Remove(dtTable.Rows(i))
                Else
                    ' An empty Lock_lop_tc counts as unlocked. If any checked row is locked, the
                    ' method returns before any class is changed.
                    If Not String.IsNullOrEmpty(dtTable.Rows(i).Item("Lock_lop_tc").ToString()) Then
                        If CBool(dtTable.Rows(i).Item("Lock_lop_tc").ToString()) Then
                            MessageBox.Show("Có lớp tín chỉ này đã khóa, bạn không thể chỉnh sửa./.", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            Return
                        End If
                    End If
                End If
            Next

            If dtTable.Rows.Count > 0 Then
                If DialogResult.Yes = MessageBox.Show("Bạn có chắc chắn muốn hủy những lớp tín chỉ này ?", "Thông báo", MessageBoxButtons.YesNo, MessageBoxIcon.Information) Then
                    Dim objLopTinChi As New LopTinChi_Bussines(0)
                    ' The prompt is prefilled with a reason template that carries the current user
                    ' name.
                    Dim Content As String = InputBox("Nhập lý do hủy lớp", "Nhập", "Mã cb " & gobjUser.UserName & " hủy lớp vì ...")
                    ' InputBox returns an empty string on Cancel, so cancelling the prompt also
                    ' stops the action. A reason made only of spaces is rejected the same way.
                    If Content.Trim = "" Then
                        Thongbao("Không được bỏ trống lý do", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                        Exit Sub
                    End If
                    For i As Integer = 0 To dtTable.Rows.Count - 1
                        Dim ID_lop_tc As Integer = dtTable.Rows(i).Item("ID_lop_tc")
                        ' Passes flag 1 with the typed reason. The same reason is used for every
                        ' checked class.
                        objLopTinChi.CapNhat_ESSHuyLop(ID_lop_tc, 1, Content)
                        ' Writes one log entry per class, with the user name, the Ten_lop_tc value
                        ' and the ID.
                        SaveLog(760003, LoaiSuKien.Xoa, gobjUser.UserName & " hủy lớp tín chỉ " & dtTable.Rows(i).Item("Ten_lop_tc") & " ID_lop_tc " & ID_lop_tc)

                    Next
                    ' Reloads only after all classes are processed, so the grid shows their new
                    ' state.
                    btnReload_Click(Nothing, Nothing)
                    Thongbao("Thành công", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)

                End If
            Else
                Thongbao("Bạn chưa chọn lớp nào", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub

End Class
