' Resizes the set of exam rooms for the subject, component and group of the focused grid row to a
' count the user enters, then spreads the row's Tong_so across them. Rooms in TCT_DotThi_Phong are
' matched by ID_dot_thi, ID_mons, ID_thanh_phan_thi and Group; surplus rooms are deleted from the
' end, missing ones are inserted, and the rooms end up named P 1 to P n. The matching
' TCT_DotThi_DuKienMoPhong row gets the new room count and, where sizes change, the per-room
' share. When the count is one, the matching students are placed in that room with generated SBD
' numbers, and the focused grid row is refreshed last.
Imports ESSConnect
Imports DevExpress.XtraSplashScreen

Partial Public Class lorlaVia_ChiaSoLuongPhong
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' A focused row is required. The checks run in order: generated rows, then locked rows, then
    ''' the user's confirmation, and any of them ends the handler before the database is touched.
    ''' </summary>
    Private Async Sub mneChiaPhongTheoSoPhong_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mneChiaPhongTheoSoPhong.ItemClick
        Try
            Dim dr = grvDanhSach.GetFocusedDataRow
            If dr("isGen") Then
                MessageBox.Show("Đã gen không thể thao tác", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            If dr("isLock") Then
                MessageBox.Show("Đã khóa không thể thao tác", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            If MessageBox.Show("Xác nhận đây là thao tác có chủ đích không phải click nhầm?", "Thông báo", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Exit Sub

            ' The typed text is converted to Integer on assignment, so non-numeric input throws
            ' and the outer handler shows the error message.
            Dim iSoPhong As Integer = InputBox("Nhập số lượng phòng", "Nhập", "1")
            If iSoPhong < 1 Then
                MessageBox.Show("Số lượng phòng phải lớn hơn 0", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            ' The period count is looked up once and is written as So_tiet on every room this
            ' handler inserts.
            Dim soTietThi = getSoTietThi(dr("ID_mons"))

            ' The same four-key filter is reused at each re-read and in the single-room step, so
            ' all of them see the same room set.
            Dim dtTemp = ESSConnect.Connect.SelectTable("SELECT * FROM TCT_DotThi_Phong WHERE ID_dot_thi = " & dr("ID_dot_thi") & " AND ID_mons = " & dr("ID_mons") & " AND ID_thanh_phan_thi = " & dr("ID_thanh_phan_thi") & " AND [Group] = " & dr("Group"))
            If dtTemp.Rows.Count > 0 Then

                If iSoPhong < dtTemp.Rows.Count Then

                    ' For example, with 5 existing rooms and 3 requested, 2 rows are deleted,
                    ' taken from the end of the order the query returned, so the first 3 rows are
                    ' kept.
                    Dim iSoBanGhi = dtTemp.Rows.Count - iSoPhong
                    Dim iCount As Integer = 0
                    For i = dtTemp.Rows.Count - 1 To 0 Step -1
                        If iCount < iSoBanGhi Then
                            ESSConnect.Connect.Execute("DELETE TCT_DotThi_Phong WHERE ID_dot_thi_phong = " & dtTemp.Rows(i)("ID_dot_thi_phong"))
                            iCount = iCount + 1
                        End If
                    Next
                    ' The rows are read again so that the redistribution below only covers the
                    ' rooms that remain.
                    dtTemp = ESSConnect.Connect.SelectTable("SELECT * FROM TCT_DotThi_Phong WHERE ID_dot_thi = " & dr("ID_dot_thi") & " AND ID_mons = " & dr("ID_mons") & " AND ID_thanh_phan_thi = " & dr("ID_thanh_phan_thi") & " AND [Group] = " & dr("Group"))


                    Dim iTongSo_ = CInt(dr("Tong_so"))
                    Dim i_Si_so_total = 0
                    ' Math.Round uses banker's rounding, and the last room takes the remainder.
                    ' For example, 50 students in 4 rooms gives 12.5, which rounds to 12, so the
                    ' rooms get 12, 12, 12 and 14. A share that would leave the last room less than
                    ' nothing rounds down instead: 9 students in 6 rooms get 1, 1, 1, 1, 1 and 4.
                    Dim i_Si_so As Integer = Math.Round(iTongSo_ / dtTemp.Rows.Count)
                    If i_Si_so * (dtTemp.Rows.Count - 1) > iTongSo_ Then i_Si_so = iTongSo_ \ dtTemp.Rows.Count
                    For r = 0 To dtTemp.Rows.Count - 1

                        ' Rooms are renamed P 1 to P n in row order, and the last room takes
                        ' Tong_so minus what the earlier rooms received.
                        If r = (dtTemp.Rows.Count - 1) Then
                            ESSConnect.Connect.Execute("UPDATE TCT_DotThi_Phong SET Ten_phong = N'P " & r + 1 & "', Si_so = " & iTongSo_ - i_Si_so_total & " WHERE ID_dot_thi_phong = " & dtTemp.Rows(r)("ID_dot_thi_phong"))
                        Else
                            ESSConnect.Connect.Execute("UPDATE TCT_DotThi_Phong SET Ten_phong = N'P " & r + 1 & "', Si_so = " & i_Si_so & " WHERE ID_dot_thi_phong = " & dtTemp.Rows(r)("ID_dot_thi_phong"))
                        End If

                        i_Si_so_total = i_Si_so_total + i_Si_so

                    Next

                    ' Si_so_max stores the regular share, not the last room's size. For 50
                    ' students in 4 rooms it stores 12, although the last room holds 14.
                    ESSConnect.Connect.Execute("UPDATE TCT_DotThi_DuKienMoPhong SET Si_so_max = " & i_Si_so & ", So_luong_phong = " & dtTemp.Rows.Count & " WHERE ID_dot_thi_du_kien = " & dr("ID_dot_thi_du_kien"))


                ElseIf iSoPhong > dtTemp.Rows.Count Then

                    'Nhiều phòng đã thêm vào
                    Dim iSoBanGhi = iSoPhong - dtTemp.Rows.Count
                    ' New rooms start with Si_so 1 and names counted from P 1, which can repeat
                    ' existing names. The re-read and loop below overwrite both the size and the
                    ' name of every row.
                    For r = 0 To iSoBanGhi - 1
                        'Thêm mới phòng trống

                        ESSConnect.Connect.Execute("INSERT INTO TCT_DotThi_Phong(ID_dot_thi, ID_mons, Ten_phong, Si_so, ID_thanh_phan_thi, [Group], So_tiet ) VALUES (" & dr("ID_dot_thi") & ", " & dr("ID_mons") & ", N'P " & r + 1 & "'," & 1 & ", " & dr("ID_thanh_phan_thi") & ", " & dr("Group") & "," & soTietThi & ")")
                    Next


                    dtTemp = ESSConnect.Connect.SelectTable("SELECT * FROM TCT_DotThi_Phong WHERE ID_dot_thi = " & dr("ID_dot_thi") & " AND ID_mons = " & dr("ID_mons") & " AND ID_thanh_phan_thi = " & dr("ID_thanh_phan_thi") & " AND [Group] = " & dr("Group"))

                    Dim iTongSo_ = CInt(dr("Tong_so"))
                    Dim i_Si_so_total = 0
                    ' The sizing here follows the same rule as the shrink branch, now over the
                    ' enlarged row set.
                    Dim i_Si_so As Integer = Math.Round(iTongSo_ / dtTemp.Rows.Count)
                    If i_Si_so * (dtTemp.Rows.Count - 1) > iTongSo_ Then i_Si_so = iTongSo_ \ dtTemp.Rows.Count
                    For r = 0 To dtTemp.Rows.Count - 1

                        If r = (dtTemp.Rows.Count - 1) Then
                            ESSConnect.Connect.Execute("UPDATE TCT_DotThi_Phong SET Ten_phong = N'P " & r + 1 & "', Si_so = " & iTongSo_ - i_Si_so_total & " WHERE ID_dot_thi_phong = " & dtTemp.Rows(r)("ID_dot_thi_phong"))
                        Else
                            ESSConnect.Connect.Execute("UPDATE TCT_DotThi_Phong SET Ten_phong = N'P " & r + 1 & "', Si_so = " & i_Si_so & " WHERE ID_dot_thi_phong = " & dtTemp.Rows(r)("ID_dot_thi_phong"))
                        End If

                        i_Si_so_total = i_Si_so_total + i_Si_so

                    Next

                    ESSConnect.Connect.Execute("UPDATE TCT_DotThi_DuKienMoPhong SET Si_so_max = " & i_Si_so & ", So_luong_phong = " & dtTemp.Rows.Count & " WHERE ID_dot_thi_du_kien = " & dr("ID_dot_thi_du_kien"))


                ElseIf iSoPhong = dtTemp.Rows.Count Then
                    'Số phòng bằng nhau
                    'Update lại số phòng như cũ

                    For r = 0 To dtTemp.Rows.Count - 1

                        If r = (dtTemp.Rows.Count - 1) Then
                            ESSConnect.Connect.Execute("UPDATE TCT_DotThi_Phong SET Ten_phong = N'P " & r + 1 & "' WHERE ID_dot_thi_phong = " & dtTemp.Rows(r)("ID_dot_thi_phong"))
                        Else
                            ESSConnect.Connect.Execute("UPDATE TCT_DotThi_Phong SET Ten_phong = N'P " & r + 1 & "' WHERE ID_dot_thi_phong = " & dtTemp.Rows(r)("ID_dot_thi_phong"))
                        End If

                    Next

                    ESSConnect.Connect.Execute("UPDATE TCT_DotThi_DuKienMoPhong SET So_luong_phong = " & dtTemp.Rows.Count & " WHERE ID_dot_thi_du_kien = " & dr("ID_dot_thi_du_kien"))
                End If

            Else

                ' When no rooms exist yet, the share is computed from the requested count. For
                ' example, 10 students in 3 rooms gives 3.33, which rounds to 3, so the rooms get
                ' 3, 3 and 4.
                Dim iTongSo = CInt(dr("Tong_so"))
                Dim iSe_So As Integer = Math.Round(iTongSo / iSoPhong)
                If iSe_So * (iSoPhong - 1) > iTongSo Then iSe_So = iTongSo \ iSoPhong

                Dim total_si_so As Integer = 0

                For t = 0 To iSoPhong - 1
                    If t = (iSoPhong - 1) Then
                        ESSConnect.Connect.Execute("INSERT INTO TCT_DotThi_Phong(ID_dot_thi, ID_mons, Ten_phong, Si_so, ID_thanh_phan_thi, [Group], So_tiet) VALUES (" & dr("ID_dot_thi") & ", " & dr("ID_mons") & ", N'P " & t + 1 & "'," & iTongSo - total_si_so & "," & dr("ID_thanh_phan_thi") & "," & dr("Group") & "," & soTietThi & ")")
                    Else
                        ESSConnect.Connect.Execute("INSERT INTO TCT_DotThi_Phong(ID_dot_thi, ID_mons, Ten_phong, Si_so, ID_thanh_phan_thi, [Group], So_tiet) VALUES (" & dr("ID_dot_thi") & ", " & dr("ID_mons") & ", N'P " & t + 1 & "'," & iSe_So & "," & dr("ID_thanh_phan_thi") & "," & dr("Group") & "," & soTietThi & ")")
                    End If

                    total_si_so = total_si_so + iSe_So
                Next


                ESSConnect.Connect.Execute("UPDATE TCT_DotThi_DuKienMoPhong SET Si_so_max = " & iSe_So & ", So_luong_phong = " & iSoPhong & " WHERE ID_dot_thi_du_kien = " & dr("ID_dot_thi_du_kien"))

            End If

            ' Students are assigned only when a single room was requested. With any other count,
            ' existing candidate rows are left as they are.
            If iSoPhong = 1 Then
                Dim dtRoom = ESSConnect.Connect.SelectTable("SELECT * FROM TCT_DotThi_Phong WHERE ID_dot_thi = " & dr("ID_dot_thi") & " AND ID_mons = " & dr("ID_mons") & " AND ID_thanh_phan_thi = " & dr("ID_thanh_phan_thi") & " AND [Group] = " & dr("Group"))
                If dtRoom.Rows.Count = 1 Then
                    ' Students come from the credit classes linked to this exam subject, with
                    ' cancelled enrolments excluded and only status 0 or 4 kept. DISTINCT
                    ' collapses repeat enrolments, and SBD is numbered by class name, then by the
                    ' first letter of getName's result, then by that whole result. isDa_chia
                    ' starts false and the object type is 0.
                    Dim sqlGetTotalSinhVien = String.Format("SELECT x.*, ROW_NUMBER() OVER (ORDER BY x.Ten_lop, Left(dbo.getName(x.Ho_ten), 1), dbo.getName(x.Ho_ten)) AS SBD, Convert(bit,0) AS isDa_chia, 0 ID_loai_doi_tuong_thi FROM ( 
Select DISTINCT a.ID_dot_thi, a.ID_mon, e.Ten_lop, c.ID_sv, d.Ma_sv, d.Ngay_sinh, d.Ho_ten 
FROM TCT_DotThi_Mon a JOIN 
STU_DanhSachLopTinChi b ON b.ID_lop_tc = a.ID_lop_tc AND b.Huy_dang_ky = 0 JOIN 
STU_DanhSach c ON c.ID_sv = b.ID_sv JOIN 
STU_HoSoSinhVien d ON d.ID_sv = c.ID_sv JOIN 
STU_Lop e ON e.ID_lop = c.ID_lop JOIN 
PLAN_LopTinChi_TC f ON f.ID_lop_tc = b.ID_lop_tc 
WHERE c.Trang_thai IN(0,4) AND a.ID_dot_thi = {0} AND a.ID_mon = {1} AND a.ID_thanh_phan_thi = {2} AND a.[Group] = {3}
) x ", dr("ID_dot_thi"), dr("ID_mons"), dr("ID_thanh_phan_thi"), dr("Group"))
                    Dim dt As DataTable = ESSConnect.Connect.SelectTable(sqlGetTotalSinhVien)

                    ' The term combo text is converted to Integer and throws if it is not numeric.
                    ' The year text is quoted with its apostrophes doubled, and the round number
                    ' is always 1.
                    Dim hockySelect As Integer = Me.cmbHoc_ky.Text
                    Dim namhocSelect = Me.cmbNam_hoc.Text
                    Dim dotchiaphong = 1

                    'truy vấn tất cả phòng thuộc thành phần thi
                    For Each room As DataRow In dtRoom.Rows
                        ' Existing candidates of every matched room are deleted first, so running
                        ' this again does not duplicate them.
                        Connect.Execute("DELETE TCT_DotThi_ThiSinh WHERE ID_dot_thi_phong = " & room("ID_dot_thi_phong"))
                    Next

                    ' Students are not checked against a room's Si_so. With the one room ensured
                    ' above, every listed student goes into it.
                    For iRoom As Integer = 0 To dtRoom.Rows.Count - 1
                        For ig As Integer = 0 To dt.Rows.Count - 1
                            ' Progress text is shown only when a default splash screen exists.
                            If Not IsNothing(SplashScreenManager.Default) Then SplashScreenManager.Default.SetWaitFormDescription($"Sinh viên: {ig + 1}/{dt.Rows.Count}")
                            ' isDa_chia marks students already placed so later rooms skip them. An
                            ' insert that fails stops the run and its error is shown.
                            If dt.Rows(ig)("isDa_chia") = False Then
                                Try
                                    ' SBD is padded to three digits, so 7 becomes "007", while
                                    ' 1234 stays "1234".
                                    ESSConnect.Connect.Execute(String.Format("INSERT INTO TCT_DotThi_ThiSinh(ID_dot_thi_phong,ID_sv,SBD,ID_loai_doi_tuong_thi,Hoc_ky_diem, Nam_hoc_diem, Dot_hoc_diem) VALUES ({0},'{1}','{2}',{3},{4}, '{5}', {6})", dtRoom.Rows(iRoom)("ID_dot_thi_phong"), dt.Rows(ig)("ID_sv"), CInt(dt.Rows(ig)("SBD")).ToString("D3"), CInt(dt.Rows(ig)("ID_loai_doi_tuong_thi")), hockySelect, Replace(namhocSelect, "'", "''"), dotchiaphong))
                                    dt.Rows(ig)("isDa_chia") = True
                                Catch ex As Exception
                                    Throw
                                End Try
                            End If
                        Next
                        ' The room's information is updated only after all of its inserts, and the
                        ' loop waits for that update before moving to the next room.
                        Await UpdateThongTinPhongThi(dr("ID_dot_thi"), dr("ID_mons"), dtRoom.Rows(iRoom)("ID_dot_thi_phong"))
                    Next

                End If
            End If

            MessageBox.Show("Thành công", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)

            ' The grid cell is set to the requested count directly, without reloading the row from
            ' the database.
            Me.grvDanhSach.SetRowCellValue(Me.grvDanhSach.FocusedRowHandle, "So_luong_phong", iSoPhong)
            ' The focus-change handler is called directly with Nothing for both arguments, so it
            ' repeats its work for the current row after the change.
            Me.grvDanhSach_FocusedRowChanged(Nothing, Nothing)

        Catch ex As Exception
            ' Only the message is shown. Statements that already ran before the failure are not
            ' undone here.
            MessageBox.Show(ex.Message)
        End Try

    End Sub

End Class
