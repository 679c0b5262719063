' Handles a toolbar command that splits each ticked exam subject into a room count the user types
' in. For every ticked row it reads the rooms already stored for that subject's exam period,
' component and group. It then deletes or adds rooms until the count matches, renames them P 1..n,
' spreads the row's total headcount across them, and writes the per-room share back to the
' planning row. When the target is one room, it also rebuilds that room's candidate list from one
' of two student sources, numbering candidates in class and name order. A wait form reports
' progress by subject and student.
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraReports
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraSplashScreen
Imports ESS.Business
Imports ESS.DBManager
Imports ESS.Objects
Imports ESSConnect
Imports ESSConnect.Connect
Imports TorvoLor
Imports ESSUtility
Imports ESSUtility.Classes
Imports ESSUtility.Forms
Imports System
Imports System.Collections.Generic
Imports System.Data
Imports System.Data.SqlClient
Imports System.Linq
Imports System.Windows.Forms

Partial Public Class lorlaVia_ChiaSoLuongPhong
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Any exception, including a non-numeric room count or a failed statement, lands in the Catch,
    ''' which shows only its message; the Finally closes the wait form on every path.
    ''' </summary>
    Private Async Sub btnChiaTheoSoPhongTichNhieu_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnChiaTheoSoPhongTichNhieu.ItemClick
        Try
            ' Works on a copy made by ToTable, so dropping unticked rows below never touches the
            ' grid's own data.
            Dim dt As DataTable = CType(grvDanhSach.DataSource, DataView).ToTable
            ' Walks backwards so that removing row i does not shift the indices still to be
            ' visited.
            For i As Integer = dt.Rows.Count - 1 To 0 Step -1
                If dt.Rows(i)("Chon") = False Then
                    dt.Rows.Remove(dt.Rows(i))
                End If
            Next
            If dt.Rows.Count = 0 Then
                MessageBox.Show("Chưa chọn môn nào", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            If MessageBox.Show("Xác nhận đây là thao tác có chủ đích không phải click nhầm?", "Thông báo", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
            ' InputBox returns text; the implicit conversion to Integer throws on non-numeric
            ' input, which the Catch reports.
            Dim soluong As Integer = InputBox("Nhập số lượng phòng", "Nhập", 1)
            ' Zero or negative counts stop here, before the wait form opens, so every later
            ' division by the room count has a divisor of at least one.
            If soluong < 1 Then
                MessageBox.Show("Số lượng phòng không hợp lệ", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            SplashScreenManager.ShowForm(Me, GetType(waitForm), False, False, False)
            SplashScreenManager.Default.SetWaitFormDescription("Đang khởi tạo dữ liệu...")
            ' Each ticked subject is handled on its own; its exam period, subject, exam component
            ' and group together identify its rooms in TCT_DotThi_Phong.
            For k As Integer = 0 To dt.Rows.Count - 1 Step 1
                SplashScreenManager.Default.SetWaitFormDescription($"Môn: {k + 1}/{dt.Rows.Count}")
                Dim row As DataRow = dt.Rows(k)
                Dim SoTietThi = getSoTietThi(row("ID_mons"))
                'Get danh sách phòng đã chia
                Dim tbPhong = SelectTable($"SELECT * FROM TCT_DotThi_Phong WHERE ID_dot_thi = {row("ID_dot_thi")} AND ID_mons = {row("ID_mons")} AND ID_thanh_phan_thi = {row("ID_thanh_phan_thi")} AND [Group] = {row("Group")}")
                ' Existing rooms lead to one of three outcomes: too many are trimmed, too few are
                ' topped up, and an equal count leaves the rooms and their headcounts untouched.
                ' With no rooms at all, the Else branch creates them.
                If tbPhong.Rows.Count > 0 Then
                    If soluong < tbPhong.Rows.Count Then
                        ' For example, 5 stored rooms and a target of 2 give delete = 3.
                        Dim delete As Integer = tbPhong.Rows.Count - soluong
                        Dim cur As Integer = 0
                        ' Deletes from the end of the returned table; cur stops the deletions once
                        ' delete rows are gone, so the first soluong rows in that order survive.
                        For i As Integer = tbPhong.Rows.Count - 1 To 0 Step -1
                            If cur < delete Then
                                Execute($"DELETE TCT_DotThi_Phong WHERE ID_dot_thi_phong = {tbPhong.Rows(i)("ID_dot_thi_phong")}")
                                cur += 1
                            End If
                        Next
                        ' Re-reads so that the loop below sees only the surviving rooms and their
                        ' ids.
                        tbPhong = SelectTable($"SELECT * FROM TCT_DotThi_Phong WHERE ID_dot_thi = {row("ID_dot_thi")} AND ID_mons = {row("ID_mons")} AND ID_thanh_phan_thi = {row("ID_thanh_phan_thi")} AND [Group] = {row("Group")}")
                        ' Tong_so is the subject row's total headcount, which is shared out across
                        ' the rooms.
                        Dim siso As Integer = row("Tong_so")
                        Dim psum As Integer = 0
                        ' Math.Round rounds halves to even. For example, 10 students in 4 rooms
                        ' gives 2.5, which rounds to 2, so the sizes are 2, 2, 2, 4. 11 students
                        ' in 4 rooms gives 3, 3, 3, 2. A share that would leave the last room
                        ' less than nothing rounds down instead: 9 students in 6 rooms get 1, 1, 1, 1, 1, 4.
                        Dim [each] As Integer = Math.Round(siso / tbPhong.Rows.Count)
                        If [each] * (tbPhong.Rows.Count - 1) > siso Then [each] = siso \ tbPhong.Rows.Count
                        ' Rooms are renamed P 1..n in table order, so gaps left by the deletions
                        ' disappear.
                        For i As Integer = 0 To tbPhong.Rows.Count - 1 Step 1
                            ' The last room takes whatever remains, siso - psum, so the room sizes
                            ' always add up to siso.
                            If i = tbPhong.Rows.Count - 1 Then
                                Execute($"UPDATE TCT_DotThi_Phong SET Ten_phong = N'P {i + 1}', Si_so = {siso - psum} WHERE ID_dot_thi_phong = {tbPhong.Rows(i)("ID_dot_thi_phong")}")
                            Else
                                Execute($"UPDATE TCT_DotThi_Phong SET Ten_phong = N'P {i + 1}', Si_so = {[each]} WHERE ID_dot_thi_phong = {tbPhong.Rows(i)("ID_dot_thi_phong")}")
                            End If
                            ' psum holds what the earlier rooms received; it also grows on the
                            ' last pass, but is no longer read after that.
                            psum += [each]
                        Next
                        ' Si_so_max stores the common share, not the last room's remainder: with
                        ' 10 students in 4 rooms it is 2, while the last room holds 4.
                        Execute($"UPDATE TCT_DotThi_DuKienMoPhong SET Si_so_max = {[each]}, So_luong_phong = {tbPhong.Rows.Count} WHERE ID_dot_thi_du_kien = {row("ID_dot_thi_du_kien")}")
                    ElseIf soluong > tbPhong.Rows.Count Then
                        ' For example, 2 stored rooms and a target of 5 insert 3.
                        Dim _inset As Integer = soluong - tbPhong.Rows.Count
                        Dim tong_cu As Integer = tbPhong.Rows.Count
                        ' New rooms start with headcount 1 and names from P 1 upward, which can
                        ' repeat existing names; the rename-and-resize pass after the re-read
                        ' overwrites both.
                        For i As Integer = 0 To _inset - 1 Step 1
                            Execute($"INSERT INTO TCT_DotThi_Phong(ID_dot_thi, ID_mons, Ten_phong, Si_so, ID_thanh_phan_thi, [Group], So_tiet) VALUES ({row("ID_dot_thi")}, {row("ID_mons")}, N'P {i + 1}',{1}, {row("ID_thanh_phan_thi")}, {row("Group")},{SoTietThi})")
                        Next
                        ' The re-read picks up the inserted rooms with their new ids, so old and
                        ' new rooms are resized together.
                        tbPhong = SelectTable($"SELECT * FROM TCT_DotThi_Phong WHERE ID_dot_thi = {row("ID_dot_thi")} AND ID_mons = {row("ID_mons")} AND ID_thanh_phan_thi = {row("ID_thanh_phan_thi")} AND [Group] = {row("Group")}")
                        Dim siso As Integer = row("Tong_so")
                        Dim psum As Integer = 0
                        Dim [each] As Integer = Math.Round(siso / tbPhong.Rows.Count)
                        ' Same guard as in the trimming branch: if the rounded share would give
                        ' the first n-1 rooms more than siso, it falls back to integer division.
                        If [each] * (tbPhong.Rows.Count - 1) > siso Then [each] = siso \ tbPhong.Rows.Count
                        For i As Integer = 0 To tbPhong.Rows.Count - 1 Step 1
                            If i = tbPhong.Rows.Count - 1 Then
                                Execute($"UPDATE TCT_DotThi_Phong SET Ten_phong = N'P {i + 1}', Si_so = {siso - psum} WHERE ID_dot_thi_phong = {tbPhong.Rows(i)("ID_dot_thi_phong")}")
                            Else
                                Execute($"UPDATE TCT_DotThi_Phong SET Ten_phong = N'P {i + 1}', Si_so = {[each]} WHERE ID_dot_thi_phong = {tbPhong.Rows(i)("ID_dot_thi_phong")}")
                            End If
                            psum += [each]
                        Next
                        Execute($"UPDATE TCT_DotThi_DuKienMoPhong SET Si_so_max = {[each]}, So_luong_phong = {tbPhong.Rows.Count} WHERE ID_dot_thi_du_kien = {row("ID_dot_thi_du_kien")}")
                    End If
                Else
                    ' No rooms yet: rooms are inserted directly with their final names and sizes,
                    ' following the same share-and-remainder rule.
                    Dim siso As Integer = row("Tong_so")
                    Dim psum As Integer = 0
                    ' For example, 7 students in 3 rooms: 7/3 = 2.33 rounds to 2, and 2*2 = 4 does
                    ' not exceed 7, so the rooms get 2, 2 and 3.
                    Dim [each] As Integer = Math.Round(siso / soluong)
                    If [each] * (soluong - 1) > siso Then [each] = siso \ soluong
                    For i As Integer = 0 To soluong - 1 Step 1
                        If i = soluong - 1 Then
                            Execute($"INSERT INTO TCT_DotThi_Phong(ID_dot_thi, ID_mons, Ten_phong, Si_so, ID_thanh_phan_thi, [Group], So_tiet) VALUES ({row("ID_dot_thi")}, {row("ID_mons")}, N'P {i + 1}',{siso - psum}, {row("ID_thanh_phan_thi")}, {row("Group")},{SoTietThi})")
                        Else
                            Execute($"INSERT INTO TCT_DotThi_Phong(ID_dot_thi, ID_mons, Ten_phong, Si_so, ID_thanh_phan_thi, [Group], So_tiet) VALUES ({row("ID_dot_thi")}, {row("ID_mons")}, N'P {i + 1}',{[each]},{row("ID_thanh_phan_thi")},{row("Group")},{SoTietThi})")
                        End If
                        psum += [each]
                    Next
                    ' Records the share and the target count on the planning row identified by
                    ' ID_dot_thi_du_kien.
                    Execute($"UPDATE TCT_DotThi_DuKienMoPhong SET Si_so_max = {[each]}, So_luong_phong = {soluong} WHERE ID_dot_thi_du_kien = {row("ID_dot_thi_du_kien")}")
                End If

                ' Only a one-room split also seats the candidates; for larger counts the room rows
                ' change but their candidate lists are not rebuilt here.
                If soluong = 1 Then
                    Dim tbPhong1 = SelectTable($"SELECT * FROM TCT_DotThi_Phong WHERE ID_dot_thi = {row("ID_dot_thi")} AND ID_mons = {row("ID_mons")} AND ID_thanh_phan_thi = {row("ID_thanh_phan_thi")} AND [Group] = {row("Group")}")
                    ' Seating goes ahead only when the re-read finds exactly one room, which is
                    ' what the branches above leave when soluong is 1.
                    If tbPhong1.Rows.Count = 1 Then
                        Dim idPhong As Integer = tbPhong1.Rows(0)("ID_dot_thi_phong")
                        'Get danh sách sinh viên
                        Dim query = ""
                        ' A TCTMon_ID_nguon_du_lieu of 0 selects students registered in the
                        ' subject's credit classes with Huy_dang_ky = 0. Their grade semester and
                        ' school year come from cmbHoc_ky and cmbNam_hoc, with round 1 and
                        ' candidate type 0. The year's quotes are doubled so it stays one SQL
                        ' literal.
                        If row("TCTMon_ID_nguon_du_lieu") = 0 Then
                            query = String.Format("SELECT x.*, ROW_NUMBER() OVER (ORDER BY x.Ten_lop, Left(dbo.getName(x.Ho_ten), 1), dbo.getName(x.Ho_ten)) AS SBD, Convert(bit,0) AS isDa_chia, 0 ID_loai_doi_tuong_thi FROM ( " & vbCrLf &
                                $"Select DISTINCT a.ID_dot_thi, a.ID_mon, e.Ten_lop, c.ID_sv, d.Ma_sv, d.Ngay_sinh, d.Ho_ten, {CInt(cmbHoc_ky.Text)} Hoc_ky_diem, '{cmbNam_hoc.Text.Replace("'", "''")}' Nam_hoc_diem, 1 Dot_hoc_diem " & vbCrLf &
                                "FROM TCT_DotThi_Mon a JOIN " & vbCrLf &
                                "STU_DanhSachLopTinChi b ON b.ID_lop_tc = a.ID_lop_tc AND b.Huy_dang_ky = 0 JOIN " & vbCrLf &
                                "STU_DanhSach c ON c.ID_sv = b.ID_sv JOIN " & vbCrLf &
                                "STU_HoSoSinhVien d ON d.ID_sv = c.ID_sv JOIN " & vbCrLf &
                                "STU_Lop e ON e.ID_lop = c.ID_lop JOIN " & vbCrLf &
                                "PLAN_LopTinChi_TC f ON f.ID_lop_tc = b.ID_lop_tc " & vbCrLf &
                                "WHERE c.Trang_thai IN(0,4) AND a.ID_dot_thi = {0} AND a.ID_mon = {1} AND a.ID_thanh_phan_thi = {2} AND a.[Group] = {3}" & vbCrLf &
                                ") x ", row("ID_dot_thi"), row("ID_mons"), row("ID_thanh_phan_thi"), row("Group"))
                        Else
                            ' Any other value selects approved (Duyet = 1) entries of
                            ' TCT_DsDoiTuongDuThi and skips students already listed in
                            ' MARK_TochucThiChiTiet_TC for this period and subject. A missing
                            ' semester, year or round defaults to 0, empty or 1. Both sources keep
                            ' only Trang_thai 0 or 4 and number SBD by class name, then first
                            ' letter of dbo.getName, then dbo.getName.
                            query = String.Format("SELECT DISTINCT d.Ten_lop, b.ID_sv, a.ID_loai_doi_tuong_thi, a.Noi_dung, a.Ly_do, b.Ma_sv, b.Ngay_sinh, b.Ho_ten, LEFT(dbo.getName(b.Ho_ten),1) Chu_cai_dau, dbo.getName(b.Ho_ten) Ten," & vbCrLf &
"ROW_NUMBER() OVER (ORDER BY d.Ten_lop, Left(dbo.getName(b.Ho_ten), 1), dbo.getName(b.Ho_ten)) As SBD, Convert(bit, 0) As isDa_chia, ISNULL(a.Hoc_ky,0) Hoc_ky_diem, ISNULL(a.Nam_hoc,'') Nam_hoc_diem, ISNULL(a.Dot_hoc,1) Dot_hoc_diem " & vbCrLf &
"FROM dbo.TCT_DsDoiTuongDuThi a JOIN " & vbCrLf &
"dbo.STU_HoSoSinhVien b ON b.ID_sv = a.ID_sv JOIN " & vbCrLf &
"dbo.STU_DanhSach c ON c.ID_sv = a.ID_sv JOIN " & vbCrLf &
"dbo.STU_Lop d ON d.ID_lop = c.ID_lop JOIN " & vbCrLf &
"dbo.TCT_DotThi_Mon e ON e.ID_dot_thi = a.ID_dot_thi AND e.ID_mon = a.ID_mon AND e.ID_lop_tc = a.ID_lop_tc " &
"AND e.ID_mon = {0} AND e.ID_thanh_phan_thi = {1} AND e.[Group] = {2} " & vbCrLf &
"WHERE c.Trang_thai IN (0,4) AND a.Duyet = 1 And e.ID_dot_thi = {3} And  a.ID_sv Not IN " & vbCrLf &
"(" & vbCrLf &
"    SELECT tctct.ID_sv FROM dbo.MARK_TochucThi_TC tct JOIN " & vbCrLf &
"    dbo.MARK_TochucThiChiTiet_TC tctct ON tctct.ID_thi = tct.ID_thi" & vbCrLf &
"    WHERE tct.ID_dot_thi = {3} And tct.ID_mon = {0}" & vbCrLf &
") " & vbCrLf &
"ORDER BY d.Ten_lop, Left(dbo.getName(b.Ho_ten), 1), dbo.getName(b.Ho_ten)", row("ID_mons"), row("ID_thanh_phan_thi"), row("Group"), row("ID_dot_thi"))
                        End If
                        Dim tbSinhVien = SelectTable(query, expiryTime:=CacheConnect.CacheExpiryTime.Short)
                        ' Clears the room's current candidates first, so running the command again
                        ' replaces the list instead of adding duplicates.
                        Execute($"DELETE TCT_DotThi_ThiSinh WHERE ID_dot_thi_phong = {idPhong}")

                        Dim lstQuery As List(Of String) = New List(Of String)
                        For t As Integer = 0 To tbSinhVien.Rows.Count - 1 Step 1
                            SplashScreenManager.Default.SetWaitFormDescription($"Môn: {k + 1}/{dt.Rows.Count} | Sinh viên: {t + 1}/{tbSinhVien.Rows.Count}")
                            ' The check runs before each Add, so a batch is sent once it holds 10
                            ' statements: 23 students go out as 10, 10 and, after the loop, 3.
                            If lstQuery.Count = 10 Then
                                Execute(String.Join(vbCrLf, lstQuery))
                                lstQuery.Clear()
                            End If
                            ' SBD is padded to at least three digits by D3 (7 becomes 007, while
                            ' 1234 stays 1234); ID_sv is written as a quoted literal, and the
                            ' school year has its quotes doubled.
                            lstQuery.Add($"INSERT INTO TCT_DotThi_ThiSinh(ID_dot_thi_phong,ID_sv,SBD,ID_loai_doi_tuong_thi,Hoc_ky_diem, Nam_hoc_diem, Dot_hoc_diem) VALUES ({idPhong},'{tbSinhVien.Rows(t)("ID_sv")}','{CInt(tbSinhVien.Rows(t)("SBD")).ToString("D3")}',{CInt(tbSinhVien.Rows(t)("ID_loai_doi_tuong_thi"))},{tbSinhVien.Rows(t)("Hoc_ky_diem")}, '{tbSinhVien.Rows(t)("Nam_hoc_diem").ToString().Replace("'", "''")}', {tbSinhVien.Rows(t)("Dot_hoc_diem")})")
                        Next
                        ' Sends the last partial batch; without it, up to 10 students would never
                        ' be inserted.
                        If lstQuery.Count > 0 Then
                            Execute(String.Join(vbCrLf, lstQuery))
                            lstQuery.Clear()
                        End If
                        ' Awaited inside the loop, so each subject's room update finishes before
                        ' the next subject starts.
                        Await UpdateThongTinPhongThi(row("ID_dot_thi"), row("ID_mons"), idPhong)
                    End If
                End If
            Next
            ' Closes the wait form before the success message; the second close in the Finally
            ' covers the error path.
            SplashScreenManager.CloseForm(False)
            MessageBox.Show("Thành công", "Thông báo", MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Information)
            ' Reached only when every ticked subject finished without an exception.
            luDot_EditValueChanged(Nothing, Nothing)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            ' After an exception, this runs only once the error message has been dismissed, so the
            ' wait form stays open behind that message.
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub
End Class
