' Handlers on an exam-room form that split a course group's candidates into rooms of a chosen
' capacity, delete one room and renumber the rest, open a room's candidate list, and tick or
' untick selection boxes on grid rows. The split and delete handlers take the focused course row
' from grvDanhSach, and the delete also takes the focused room from grvDanhSachPhong. Both work on
' the TCT_DotThi_Phong rows that match the course's ID_dot_thi, ID_mons, ID_thanh_phan_thi and
' Group, then write the room count back to the matching TCT_DotThi_DuKienMoPhong row. They end by
' calling grvDanhSach_FocusedRowChanged or luDot_EditValueChanged with Nothing arguments to reload
' the grids. Most handlers show errors in a message box, but the two check-all handlers swallow
' them silently.
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Views.Base
Imports ESSConnect


Partial Public Class lorlaVia_ChiaSoLuongPhong
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Works out the room count as the ceiling of Tong_so over the entered capacity. It then
    ''' inserts, deletes or keeps room rows until the count matches, and rewrites every room's name
    ''' as "P 1", "P 2" and so on. Each room except the last gets the full capacity, and the last
    ''' gets what remains.
    ''' </summary>
    Private Sub mneChiaPhongTheoSoLuong_ItemClick(sender As Object, e As ItemClickEventArgs) Handles mneChiaPhongTheoSoLuong.ItemClick
        Try
            Dim r = grvDanhSach.GetFocusedDataRow
            ' isGen and isLock are used as Booleans; a DBNull in either column throws, and the
            ' Catch reports it.
            If r("isGen") Then
                MessageBox.Show("Đã gen không thể thao tác", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return
            End If
            If r("isLock") Then
                MessageBox.Show("Đã khóa không thể thao tác", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return
            End If
            If MessageBox.Show("Xác nhận bạn muốn thực hiện thao tác chia phòng?", "Thông báo", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Return

            ' InputBox returns text, and the conversion to Integer throws on empty input
            ' (including Cancel) or non-numeric input, so the split stops with an error message. A
            ' capacity of 0 throws at the integer division below.
            Dim siSo As Integer = InputBox("Nhập sức chứa tối đa / phòng ", "Nhập", "50")
            Dim soLuong As Integer = r("Tong_so")

            ' tietThi is stored as So_tiet on every room this handler inserts.
            Dim tietThi = getSoTietThi(r("ID_mons"))

            Dim soPhong As Integer = 0

            ' Ceiling division: for 123 students and capacity 50, 2.46 is greater than 2, giving 3
            ' rooms. For 100 and 50 both sides equal 2, giving 2 rooms, and 0 students gives 0
            ' rooms.
            If (soLuong / siSo) > (soLuong \ siSo) Then
                soPhong = (soLuong \ siSo) + 1
            Else
                soPhong = (soLuong \ siSo)
            End If

            ' Whether rooms already exist for this course, component and group decides which
            ' branch below runs.
            Dim dtPhong As DataTable = Connect.SelectTable("SELECT * FROM TCT_DotThi_Phong WHERE ID_dot_thi = " & r("ID_dot_thi") & " AND ID_mons = " & r("ID_mons") & " AND [ID_thanh_phan_thi] = " & r("ID_thanh_phan_thi") & " AND [Group] = " & r("Group"))

            If dtPhong.Rows.Count = 0 Then
                Dim tong As Integer = 0
                ' tong counts the seats given to earlier rooms, so the last room gets soLuong
                ' minus tong: for 123 and 50 the rooms are P 1 = 50, P 2 = 50, P 3 = 23.
                For i As Integer = 0 To soPhong - 1
                    If i = soPhong - 1 Then
                        Connect.Execute("INSERT INTO TCT_DotThi_Phong(ID_dot_thi, ID_mons, Ten_phong, Si_so, ID_thanh_phan_thi, [Group], So_tiet) VALUES (" & r("ID_dot_thi") & ", " & r("ID_mons") & ", N'P " & (i + 1) & "'," & (soLuong - tong) & "," & r("ID_thanh_phan_thi") & "," & r("Group") & "," & tietThi & ")")

                    Else
                        Connect.Execute("INSERT INTO TCT_DotThi_Phong(ID_dot_thi, ID_mons, Ten_phong, Si_so, ID_thanh_phan_thi, [Group], So_tiet) VALUES (" & r("ID_dot_thi") & ", " & r("ID_mons") & ", N'P " & (i + 1) & "'," & siSo & "," & r("ID_thanh_phan_thi") & "," & r("Group") & "," & tietThi & ")")
                    End If
                    tong = tong + siSo
                Next
                ' Records the capacity and room count on the planning row, and the grid cell is
                ' updated to match after the branches.
                Connect.Execute("UPDATE TCT_DotThi_DuKienMoPhong SET Si_so_max = " & siSo & ", So_luong_phong = " & soPhong & " WHERE ID_dot_thi_du_kien = " & r("ID_dot_thi_du_kien"))
            Else
                ' Too many rooms exist, so the surplus is deleted before the survivors are renamed
                ' and resized.
                If soPhong < dtPhong.Rows.Count Then
                    Dim soPhongthua As Integer = dtPhong.Rows.Count - soPhong
                    Dim done As Integer = 0


                    ' Walks backward from the last row the query returned and deletes only the
                    ' first soPhongthua of them, so the rows that came first are the ones kept.
                    For j = dtPhong.Rows.Count - 1 To 0 Step -1
                        If done < soPhongthua Then
                            Connect.Execute("DELETE TCT_DotThi_Phong WHERE ID_dot_thi_phong = " & dtPhong.Rows(j)("ID_dot_thi_phong"))
                            done = done + 1
                        End If
                    Next

                    ' Re-reads the rows so the sizing loop sees only the surviving rooms.
                    dtPhong = Connect.SelectTable("SELECT * FROM TCT_DotThi_Phong WHERE ID_dot_thi = " & r("ID_dot_thi") & " AND ID_mons = " & r("ID_mons") & " AND ID_thanh_phan_thi = " & r("ID_thanh_phan_thi") & " AND [Group] = " & r("Group"))

                    Dim tong As Integer = 0
                    Dim tru As Integer = siSo

                    ' Uses the same sizing rule as the insert branch, and the renaming closes any
                    ' gaps left by the deletions.
                    For i As Integer = 0 To dtPhong.Rows.Count - 1
                        If i = dtPhong.Rows.Count - 1 Then
                            Connect.Execute("UPDATE TCT_DotThi_Phong SET Ten_phong = N'P " & (i + 1) & "', Si_so = " & (soLuong - tong) & " WHERE ID_dot_thi_phong = " & dtPhong.Rows(i)("ID_dot_thi_phong"))
                        Else
                            Connect.Execute("UPDATE TCT_DotThi_Phong SET Ten_phong = N'P " & (i + 1) & "', Si_so = " & tru & " WHERE ID_dot_thi_phong = " & dtPhong.Rows(i)("ID_dot_thi_phong"))
                        End If
                        tong = tong + tru
                    Next
                    Connect.Execute("UPDATE TCT_DotThi_DuKienMoPhong SET Si_so_max = " & tru & ", So_luong_phong = " & dtPhong.Rows.Count & " WHERE ID_dot_thi_du_kien = " & r("ID_dot_thi_du_kien"))
                ElseIf soPhong > dtPhong.Rows.Count Then
                    ' Too few rooms exist. The missing ones are inserted with size 1 and names
                    ' counted from "P 1", and the re-read and loop below then rename and resize
                    ' every row, old and new.
                    Dim soPhongthieu As Integer = soPhong - dtPhong.Rows.Count

                    For j As Integer = 0 To soPhongthieu - 1
                        Connect.Execute("INSERT INTO TCT_DotThi_Phong(ID_dot_thi, ID_mons, Ten_phong, Si_so, ID_thanh_phan_thi, [Group], So_tiet) VALUES (" & r("ID_dot_thi") & ", " & r("ID_mons") & ", N'P " & (j + 1) & "'," & 1 & ", " & r("ID_thanh_phan_thi") & ", " & r("Group") & "," & tietThi & ")")
                    Next

                    dtPhong = Connect.SelectTable("SELECT * FROM TCT_DotThi_Phong WHERE ID_dot_thi = " & r("ID_dot_thi") & " AND ID_mons = " & r("ID_mons") & " AND ID_thanh_phan_thi = " & r("ID_thanh_phan_thi") & " AND [Group] = " & r("Group"))

                    Dim tong As Integer = 0
                    Dim tru As Integer = siSo

                    For i As Integer = 0 To dtPhong.Rows.Count - 1
                        If i = dtPhong.Rows.Count - 1 Then
                            Connect.Execute("UPDATE TCT_DotThi_Phong SET Ten_phong = N'P " & (i + 1) & "', Si_so = " & (soLuong - tong) & " WHERE ID_dot_thi_phong = " & dtPhong.Rows(i)("ID_dot_thi_phong"))
                        Else
                            Connect.Execute("UPDATE TCT_DotThi_Phong SET Ten_phong = N'P " & (i + 1) & "', Si_so = " & tru & " WHERE ID_dot_thi_phong = " & dtPhong.Rows(i)("ID_dot_thi_phong"))
                        End If
                        tong = tong + tru
                    Next
                    Connect.Execute("UPDATE TCT_DotThi_DuKienMoPhong SET Si_so_max = " & tru & ", So_luong_phong = " & dtPhong.Rows.Count & " WHERE ID_dot_thi_du_kien = " & r("ID_dot_thi_du_kien"))

                Else
                    ' When the count is unchanged, only names and sizes are rewritten, and
                    ' Si_so_max takes the new capacity.
                    dtPhong = Connect.SelectTable("SELECT * FROM TCT_DotThi_Phong WHERE ID_dot_thi = " & r("ID_dot_thi") & " AND ID_mons = " & r("ID_mons") & " AND ID_thanh_phan_thi = " & r("ID_thanh_phan_thi") & " AND [Group] = " & r("Group"))

                    Dim tong As Integer = 0
                    Dim tru As Integer = siSo

                    For i As Integer = 0 To dtPhong.Rows.Count - 1
                        If i = dtPhong.Rows.Count - 1 Then
                            Connect.Execute("UPDATE TCT_DotThi_Phong SET Ten_phong = N'P " & (i + 1) & "', Si_so = " & (soLuong - tong) & " WHERE ID_dot_thi_phong = " & dtPhong.Rows(i)("ID_dot_thi_phong"))
                        Else
                            Connect.Execute("UPDATE TCT_DotThi_Phong SET Ten_phong = N'P " & (i + 1) & "', Si_so = " & tru & " WHERE ID_dot_thi_phong = " & dtPhong.Rows(i)("ID_dot_thi_phong"))
                        End If
                        tong = tong + tru
                    Next
                    Connect.Execute("UPDATE TCT_DotThi_DuKienMoPhong SET Si_so_max = " & tru & ", So_luong_phong = " & dtPhong.Rows.Count & " WHERE ID_dot_thi_du_kien = " & r("ID_dot_thi_du_kien"))
                End If
            End If

            ' The success message appears before the grid refresh, so the grids are not yet
            ' reloaded while it shows.
            MessageBox.Show("Thành công", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)

            ' Puts the new count straight into the focused grid cell, then calls the focus handler
            ' directly to reload the room list for this course.
            grvDanhSach.SetRowCellValue(grvDanhSach.FocusedRowHandle, "So_luong_phong", soPhong)
            grvDanhSach_FocusedRowChanged(Nothing, Nothing)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the focused room and renames the remaining rooms "P 1" to "P n". Room sizes are not
    ''' redistributed, so the other rooms keep their Si_so.
    ''' </summary>
    Private Sub btnXoaPhongThi_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnXoaPhongThi.ItemClick
        Try
            Dim rPhong As DataRow = grvDanhSachPhong.GetFocusedDataRow
            Dim rMon As DataRow = grvDanhSach.GetFocusedDataRow

            ' A non-empty warning from CheckPhongThiKhoa blocks the delete, unless
            ' isUpdatingCellValue is set.
            Dim canhBao = mdlCommon.CheckPhongThiKhoa(rPhong("ID_dot_thi_phong"), mDanhSachKeHoachThiKhoa)

            If Not String.IsNullOrEmpty(canhBao) AndAlso Not isUpdatingCellValue Then
                MessageBox.Show(canhBao, "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return
            End If

            ' The course lock is checked only after the room check, so a room warning takes
            ' precedence over the lock message.
            If rMon("isLock") Then
                MessageBox.Show("Môn này đã khóa lại, không thể thực hiện thao tác này", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return
            End If

            Dim result As DialogResult = MessageBox.Show("Khi xóa phòng, lịch bạn đã xếp hoặc giáo viên đã gán cũng sẽ mất! Và tên phòng sẽ được đánh STT lại. Bạn có muốn xóa phòng này?", "Xác nhận", MessageBoxButtons.YesNo)
            If result = DialogResult.No Then
                Exit Sub
            End If


            Connect.Execute("DELETE TCT_DotThi_Phong WHERE ID_dot_thi_phong = " & rPhong("ID_dot_thi_phong"))

            Dim dt As DataTable = Connect.SelectTable("SELECT * FROM TCT_DotThi_Phong WHERE ID_dot_thi = " & rMon("ID_dot_thi") & " AND ID_mons = " & rMon("ID_mons") & " AND ID_thanh_phan_thi = " & rMon("ID_thanh_phan_thi") & " AND [Group] = " & rMon("Group"))

            ' Renames the survivors in query order: deleting P 2 of three leaves P 1 and P 3,
            ' which become P 1 and P 2.
            For j As Integer = 0 To dt.Rows.Count - 1
                Dim sql = "UPDATE TCT_DotThi_Phong SET Ten_phong = N'P " & j + 1 & "' WHERE ID_dot_thi_phong = "
                Connect.Execute(sql & dt.Rows(j)("ID_dot_thi_phong"))
            Next


            ' Only So_luong_phong is updated here; Si_so_max keeps its value from the last split.
            Connect.Execute("UPDATE TCT_DotThi_DuKienMoPhong SET So_luong_phong = " & dt.Rows.Count & " WHERE ID_dot_thi_du_kien = " & rMon("ID_dot_thi_du_kien"))
            MessageBox.Show("Thành công", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)

            ' Reloads the whole view through the session selection handler rather than the course
            ' focus handler.
            luDot_EditValueChanged(Nothing, Nothing)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub btnXemDanhSachThiSinh_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnXemDanhSachThiSinh.ItemClick
        Try
            ' Any error, including having no focused room, is shown and no dialog opens.
            Dim rPhong As DataRow = grvDanhSachPhong.GetFocusedDataRow
            Dim frm As New lorlaVia_XemDanhSachThiSinh(rPhong("ID_dot_thi_phong"))
            frm.ShowDialog()
            ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here.
            frm.Dispose()
        Catch ex As Exception
            MessageBox.Show(ex.Message)

        End Try
    End Sub

    ''' <summary>
    ''' Sets Chon to the checkbox state only on rows whose ID_dot_thi_du_kien also appears in the
    ''' table from GetFilteredGirdView, so rows outside that table keep their value. Errors are
    ''' ignored.
    ''' </summary>
    Private Sub chkChonAllLop_CheckedChanged(sender As Object, e As EventArgs) Handles chkChonAllLop.CheckedChanged
        Try
            Dim dv As DataView = grvDanhSach.DataSource
            Dim DataTableView As DataTable = GetFilteredGirdView(grvDanhSach).ToTable

            For j As Integer = 0 To dv.Count - 1
                ' Runs one Select for each row of the view, so the time grows with the view's row
                ' count times the filtered row count.
                Dim dr() As DataRow = DataTableView.Select("ID_dot_thi_du_kien = " & dv(j)("ID_dot_thi_du_kien"))
                If dr.Length > 0 Then
                    dv(j)("Chon") = chkChonAllLop.Checked
                End If
            Next

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Does the same as the course check-all, keyed by ID_dot_thi_phong on the room grid, and also
    ''' ignores errors.
    ''' </summary>
    Private Sub chkChonTatCaPhong_CheckedChanged(sender As Object, e As EventArgs) Handles chkChonTatCaPhong.CheckedChanged
        Try
            Dim dv As DataView = grvDanhSachPhong.DataSource
            Dim DataTableView As DataTable = GetFilteredGirdView(grvDanhSachPhong).ToTable

            For j As Integer = 0 To dv.Count - 1
                Dim dr() As DataRow = DataTableView.Select("ID_dot_thi_phong = " & dv(j)("ID_dot_thi_phong"))
                If dr.Length > 0 Then
                    dv(j)("Chon") = chkChonTatCaPhong.Checked
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub
End Class
