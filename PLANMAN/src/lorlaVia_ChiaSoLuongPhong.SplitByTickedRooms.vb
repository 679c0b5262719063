' Rebuilds the exam-room records of the subject group focused in grvDanhSach from a list of rooms
' chosen in a picker dialog. The handler checks the row's state and the picked rooms' total
' capacity. It then brings the group's TCT_DotThi_Phong records to exactly one per picked room,
' either by deleting from the end or by inserting placeholders, and rewrites each record by
' position with its room, name and head count. Finally it stores the mean head count and room
' count in TCT_DotThi_DuKienMoPhong and pushes the new room count back into the grid.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Base
Imports ESSConnect

Partial Public Class lorlaVia_ChiaSoLuongPhong
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reassigns the focused subject group's exam rooms from the rooms picked in
    ''' lorlaVia_ChonPhongHoc. Existing TCT_DotThi_Phong records are reused by position, then trimmed
    ''' or topped up to match the number of picked rooms. Any exception is caught below and shown as
    ''' a message box.
    ''' </summary>
    Private Sub btnChiaPhongTheoTichPhong_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnChiaPhongTheoTichPhong.ItemClick
        Try
            Dim rowDs As DataRow = grvDanhSach.GetFocusedDataRow
            ' Generated or locked rows are refused before the picker opens, so nothing is written
            ' for them.
            If CBool(rowDs("isGen")) = True Then
                MessageBox.Show("Đã gen không thể thao tác", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            If CBool(rowDs("isLock")) = True Then
                MessageBox.Show("Đã khóa không thể thao tác", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            Dim frm As New lorlaVia_ChonPhongHoc
            frm.StartPosition = FormStartPosition.CenterScreen
            frm.ShowDialog()
            frm.Dispose()
            ' The picker hands its selection back through Tag as a DataTable read below for
            ' ID_phong and Suc_chua. When Tag is Nothing, no record is touched.
            If frm.Tag IsNot Nothing Then
                Dim tblPhong As DataTable = CType(frm.Tag, DataTable)
                Dim soSinhVien As Integer = CInt(rowDs("Tong_so"))
                Dim soTiet As Integer = getSoTietThi(CInt(rowDs("ID_mons")))
                ' The capacity check runs before any write, so a refusal leaves the database
                ' unchanged. Once it passes, the remainder the last room receives never exceeds
                ' that room's capacity, because each earlier room is either full or has already
                ' taken every remaining student. If no rows were picked, SUM yields DBNull and
                ' CInt throws into the Catch.
                Dim tongSucChua As Integer = CInt(tblPhong.Compute("SUM(Suc_chua)", String.Empty))
                If tongSucChua < soSinhVien Then
                    MessageBox.Show("Tổng sức chứa các phòng đã chọn nhỏ hơn tổng sinh viên ( " & tongSucChua & " < " & soSinhVien & "), hãy chọn lại danh sách phòng cho phù hợp", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
                Dim soPhongMoi As Integer = tblPhong.Rows.Count
                ' The group's records are found by the four keys ID_dot_thi, ID_mons,
                ' ID_thanh_phan_thi and Group, and their row order decides which record gets which
                ' picked room.
                Dim tblDSDotThiPhong As DataTable = Connect.SelectTable("SELECT * FROM TCT_DotThi_Phong WHERE ID_dot_thi = " & rowDs("ID_dot_thi") & " AND ID_mons = " & rowDs("ID_mons") & " AND ID_thanh_phan_thi = " & rowDs("ID_thanh_phan_thi") & " AND [Group] = " & rowDs("Group"), False, CacheConnect.CacheExpiryTime.FiveMinutes)
                If tblDSDotThiPhong.Rows.Count > 0 Then
                    If soPhongMoi < tblDSDotThiPhong.Rows.Count Then
                        Dim soPhongCanXoa As Integer = tblDSDotThiPhong.Rows.Count - soPhongMoi
                        Dim soPhongDaXoa As Integer = 0
                        ' Walking backwards and stopping after soPhongCanXoa deletes keeps the
                        ' first soPhongMoi records and removes the surplus from the end. With 5
                        ' records and 3 picked rooms, rows 4 and 3 are deleted.
                        For i As Integer = tblDSDotThiPhong.Rows.Count - 1 To 0 Step -1
                            If soPhongDaXoa < soPhongCanXoa Then
                                Connect.Execute("DELETE TCT_DotThi_Phong WHERE ID_dot_thi_phong = " & tblDSDotThiPhong.Rows(i).Item("ID_dot_thi_phong"))
                                soPhongDaXoa += 1
                            End If
                        Next

                        ' The records are re-read after deleting so tblDSDotThiPhong has exactly
                        ' soPhongMoi rows and Rows(i) below pairs one to one with
                        ' tblPhong.Rows(i).
                        tblDSDotThiPhong = Connect.SelectTable("SELECT * FROM TCT_DotThi_Phong WHERE ID_dot_thi = " & rowDs("ID_dot_thi") & " AND ID_mons = " & rowDs("ID_mons") & " AND ID_thanh_phan_thi = " & rowDs("ID_thanh_phan_thi") & " AND [Group] = " & rowDs("Group"), False, CacheConnect.CacheExpiryTime.FiveMinutes)

                        Dim soSVCanTinh As Integer = CInt(rowDs("Tong_so"))
                        Dim soSVDaTinh As Integer = 0
                        ' Si_so_max is the mean head count, not the largest room: 100 students
                        ' over 3 rooms gives Round(33.33) = 33. Math.Round sends halves to the
                        ' even neighbour, so 5 students over 2 rooms gives 2.
                        Dim sucChuaMax As Integer = CInt(Math.Round(soSVCanTinh / tblDSDotThiPhong.Rows.Count))
                        For i As Integer = 0 To tblPhong.Rows.Count - 1
                            ' Every room except the last is filled to its capacity or to the
                            ' students left, whichever is smaller, and the last room takes what
                            ' is left. With rooms of 40, 40 and 30 and 100
                            ' students, the sizes are 40, 40 and 20.
                            If i = tblPhong.Rows.Count - 1 Then
                                Connect.Execute("UPDATE TCT_DotThi_Phong SET Ten_phong = N'P " & i + 1 & "', Si_so = " & soSVCanTinh - soSVDaTinh & ", ID_phong = " & tblPhong.Rows(i).Item("ID_phong") & " WHERE ID_dot_thi_phong = " & tblDSDotThiPhong.Rows(i).Item("ID_dot_thi_phong"))
                            Else
                                Connect.Execute("UPDATE TCT_DotThi_Phong SET Ten_phong = N'P " & i + 1 & "', Si_so = " & Math.Min(CInt(tblPhong.Rows(i).Item("Suc_chua")), soSVCanTinh - soSVDaTinh) & ", ID_phong = " & tblPhong.Rows(i).Item("ID_phong") & " WHERE ID_dot_thi_phong = " & tblDSDotThiPhong.Rows(i).Item("ID_dot_thi_phong"))
                            End If
                            ' Once the students run out, the remaining rooms get Si_so 0. With
                            ' rooms of 60, 60 and 30 and 50 students, the sizes are 50, 0 and 0.
                            soSVDaTinh += Math.Min(CInt(tblPhong.Rows(i).Item("Suc_chua")), soSVCanTinh - soSVDaTinh)
                        Next

                        ' So_luong_phong comes from the re-read row count, which after trimming
                        ' equals soPhongMoi.
                        Connect.Execute("UPDATE TCT_DotThi_DuKienMoPhong SET Si_so_max = " & sucChuaMax & ", So_luong_phong = " & tblDSDotThiPhong.Rows.Count & " WHERE ID_dot_thi_du_kien = " & rowDs("ID_dot_thi_du_kien"))
                    ElseIf soPhongMoi > tblDSDotThiPhong.Rows.Count Then
                        Dim soPhongCanThem As Integer = soPhongMoi - tblDSDotThiPhong.Rows.Count
                        For i As Integer = 0 To soPhongCanThem - 1
                            ' Placeholders carry Si_so 1, no ID_phong and names numbered from P 1,
                            ' which can repeat existing names until the update loop below renames
                            ' every record from P 1 to P n and sets its room.
                            Connect.Execute("INSERT INTO TCT_DotThi_Phong(ID_dot_thi, ID_mons, Ten_phong, Si_so, ID_thanh_phan_thi, [Group], So_tiet) VALUES (" & rowDs("ID_dot_thi") & ", " & rowDs("ID_mons") & ", N'P " & i + 1 & "'," & 1 & ", " & rowDs("ID_thanh_phan_thi") & "," & rowDs("Group") & "," & soTiet & ")")
                        Next

                        ' The records are re-read so the inserted placeholders join the existing
                        ' ones and the row count equals soPhongMoi for the positional update.
                        tblDSDotThiPhong = Connect.SelectTable("SELECT * FROM TCT_DotThi_Phong WHERE ID_dot_thi = " & rowDs("ID_dot_thi") & " AND ID_mons = " & rowDs("ID_mons") & " AND ID_thanh_phan_thi = " & rowDs("ID_thanh_phan_thi") & " AND [Group] = " & rowDs("Group"), False, CacheConnect.CacheExpiryTime.FiveMinutes)

                        Dim soSVCanTinh As Integer = CInt(rowDs("Tong_so"))
                        Dim soSVDaTinh As Integer = 0
                        ' This branch reuses the same mean and remainder rules as the trimming
                        ' branch, over the grown set of records.
                        Dim sucChuaMax As Integer = CInt(Math.Round(soSVCanTinh / tblDSDotThiPhong.Rows.Count))
                        For i As Integer = 0 To tblPhong.Rows.Count - 1
                            If i = tblPhong.Rows.Count - 1 Then
                                Connect.Execute("UPDATE TCT_DotThi_Phong SET Ten_phong = N'P " & i + 1 & "', Si_so = " & soSVCanTinh - soSVDaTinh & ", ID_phong = " & tblPhong.Rows(i).Item("ID_phong") & " WHERE ID_dot_thi_phong = " & tblDSDotThiPhong.Rows(i).Item("ID_dot_thi_phong"))
                            Else
                                Connect.Execute("UPDATE TCT_DotThi_Phong SET Ten_phong = N'P " & i + 1 & "', Si_so = " & Math.Min(CInt(tblPhong.Rows(i).Item("Suc_chua")), soSVCanTinh - soSVDaTinh) & ", ID_phong = " & tblPhong.Rows(i).Item("ID_phong") & " WHERE ID_dot_thi_phong = " & tblDSDotThiPhong.Rows(i).Item("ID_dot_thi_phong"))
                            End If
                            soSVDaTinh += Math.Min(CInt(tblPhong.Rows(i).Item("Suc_chua")), soSVCanTinh - soSVDaTinh)
                        Next
                        Connect.Execute("UPDATE TCT_DotThi_DuKienMoPhong SET Si_so_max = " & sucChuaMax & ", So_luong_phong = " & tblDSDotThiPhong.Rows.Count & " WHERE ID_dot_thi_du_kien = " & rowDs("ID_dot_thi_du_kien"))
                    ElseIf soPhongMoi = tblDSDotThiPhong.Rows.Count Then
                        ' When the counts match, the records are updated in place using the same
                        ' last-room remainder rule, and Si_so_max is recomputed.
                        Dim soSVCanTinh As Integer = CInt(rowDs("Tong_so"))
                        Dim soSVDaTinh As Integer = 0
                        Dim sucChuaMax As Integer = CInt(Math.Round(soSVCanTinh / tblDSDotThiPhong.Rows.Count))
                        For i As Integer = 0 To tblPhong.Rows.Count - 1
                            If i = tblPhong.Rows.Count - 1 Then
                                Connect.Execute("UPDATE TCT_DotThi_Phong SET Ten_phong = N'P " & i + 1 & "', Si_so = " & soSVCanTinh - soSVDaTinh & ", ID_phong = " & tblPhong.Rows(i).Item("ID_phong") & " WHERE ID_dot_thi_phong = " & tblDSDotThiPhong.Rows(i).Item("ID_dot_thi_phong"))
                            Else
                                Connect.Execute("UPDATE TCT_DotThi_Phong SET Ten_phong = N'P " & i + 1 & "', Si_so = " & Math.Min(CInt(tblPhong.Rows(i).Item("Suc_chua")), soSVCanTinh - soSVDaTinh) & ", ID_phong = " & tblPhong.Rows(i).Item("ID_phong") & " WHERE ID_dot_thi_phong = " & tblDSDotThiPhong.Rows(i).Item("ID_dot_thi_phong"))
                            End If
                            soSVDaTinh += Math.Min(CInt(tblPhong.Rows(i).Item("Suc_chua")), soSVCanTinh - soSVDaTinh)
                        Next
                        Connect.Execute("UPDATE TCT_DotThi_DuKienMoPhong SET Si_so_max = " & sucChuaMax & ", So_luong_phong = " & tblDSDotThiPhong.Rows.Count & " WHERE ID_dot_thi_du_kien = " & rowDs("ID_dot_thi_du_kien"))
                    End If
                Else
                    ' With no existing records, every picked room is inserted directly with its
                    ' final head count and ID_phong, so no re-read is needed. The division uses
                    ' soPhongMoi, which is never zero here because an empty pick already failed at
                    ' the capacity sum.
                    Dim soSVCanTinh As Integer = CInt(rowDs("Tong_so"))
                    Dim soSVDaTinh As Integer = 0
                    Dim sucChuaMax As Integer = CInt(Math.Round(soSVCanTinh / soPhongMoi))
                    For i As Integer = 0 To tblPhong.Rows.Count - 1
                        If i = tblPhong.Rows.Count - 1 Then
                            Connect.Execute("INSERT INTO TCT_DotThi_Phong(ID_dot_thi, ID_mons, Ten_phong, Si_so, ID_thanh_phan_thi, [Group], ID_phong, So_tiet) VALUES (" & rowDs("ID_dot_thi") & ", " & rowDs("ID_mons") & ", N'P " & i + 1 & "'," & soSVCanTinh - soSVDaTinh & "," & rowDs("ID_thanh_phan_thi") & "," & rowDs("Group") & ", " & tblPhong.Rows(i).Item("ID_phong") & "," & soTiet & ")")
                        Else
                            Connect.Execute("INSERT INTO TCT_DotThi_Phong(ID_dot_thi, ID_mons, Ten_phong, Si_so, ID_thanh_phan_thi, [Group], ID_phong, So_tiet) VALUES (" & rowDs("ID_dot_thi") & ", " & rowDs("ID_mons") & ", N'P " & i + 1 & "'," & Math.Min(CInt(tblPhong.Rows(i).Item("Suc_chua")), soSVCanTinh - soSVDaTinh) & "," & rowDs("ID_thanh_phan_thi") & "," & rowDs("Group") & "," & tblPhong.Rows(i).Item("ID_phong") & "," & soTiet & ")")
                        End If
                        soSVDaTinh += Math.Min(CInt(tblPhong.Rows(i).Item("Suc_chua")), soSVCanTinh - soSVDaTinh)
                    Next
                    ' The plan row is updated last in every branch, after all room records are
                    ' written.
                    Connect.Execute("UPDATE TCT_DotThi_DuKienMoPhong SET Si_so_max = " & sucChuaMax & ", So_luong_phong = " & soPhongMoi & " WHERE ID_dot_thi_du_kien = " & rowDs("ID_dot_thi_du_kien"))
                End If

                MessageBox.Show("Thành công", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                ' The grid cell is set directly instead of reloading the list. The focused-row
                ' handler is then called with Nothing for both sender and e, so that handler must
                ' not rely on either argument.
                grvDanhSach.SetRowCellValue(grvDanhSach.FocusedRowHandle, "So_luong_phong", soPhongMoi)
                grvDanhSach_FocusedRowChanged(Nothing, Nothing)
            End If
        Catch ex As Exception
            ' No transaction is opened in this method, so statements executed before a failure
            ' stay in effect and only the message is shown.
            MessageBox.Show(ex.Message)
        End Try
    End Sub
End Class
