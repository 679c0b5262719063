' Manages the students assigned to exam rooms on this form. Focusing a room loads its students
' into the detail grid, using optional note filters and a chosen sort order. Deleting, Excel
' import and candidate-number assignment all write to MARK_TochucThiChiTiet_TC. After a delete or
' an import, the room selection handler is called directly with Nothing arguments to reload the
' detail grid. Students and rooms are picked through a boolean Chon column, and the import records
' a Trang_thai status on each spreadsheet row before exporting the annotated table.
Imports PLANMAN.mdlEnumNConst
Imports DevExpress.XtraEditors
Imports DevExpress.XtraLayout
Imports System.IO
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraSplashScreen
Imports ESSConnect
Partial Public Class lorlaVia_ToChucThiDanhSach
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the detail grid for the focused room. Other handlers call it with Nothing for
    ''' sender and e, which works because neither argument is read.
    ''' </summary>
    Private Sub grvDanhSachPhong_SelectionChanged(sender As Object, e As DevExpress.Data.SelectionChangedEventArgs) Handles grvDanhSachPhong.SelectionChanged
        Try
            Dim row As DataRow = grvDanhSachPhong.GetFocusedDataRow
            If IsNothing(row) Then Exit Sub
            ' Both IDs must be positive. Any other room row goes to the Else branch, which unbinds
            ' the grid and shows a count of zero.
            If row("ID_phong_thi") > 0 And row("ID_thi_main") > 0 Then
                ' Chon is produced as a constant false bit, so every loaded student starts
                ' unchecked and the column exists for GetChonGirdView and the select-all checkbox.
                Dim m_Sql As String = "Select CONVERT(BIT, 0) As Chon, a.*, b.Ma_sv, b.Ho_ten, b.Ngay_sinh, d.Ten_lop " &
                                        vbCrLf & "FROM MARK_TochucThiChiTiet_TC a JOIN " &
                                        vbCrLf & "STU_HoSoSinhVien b On b.ID_sv = a.ID_sv JOIN " &
                                        vbCrLf & "STU_DanhSach c On c.ID_sv = b.ID_sv JOIN " &
                                        vbCrLf & "STU_Lop d On d.ID_lop = c.ID_lop " &
                                        vbCrLf & "WHERE a.ID_thi = " & row("ID_thi_main") & " And a.ID_phong_thi = " & row("ID_phong_thi")

                ' The first toggle takes precedence and keeps only students whose note is null or
                ' empty. The second toggle keeps only students with a note. If neither is checked,
                ' no note filter is added.
                If tgLocDanhSachCoGhiChuThi.Checked Then
                    m_Sql = m_Sql & " AND  ISNULL(a.Ghi_chu_thi,'') = ''"
                ElseIf tgHienThiDanhSachGhiChuThi.Checked Then
                    m_Sql = m_Sql & " AND  ISNULL(a.Ghi_chu_thi,'') <> ''"
                End If

                ' The sort case is the position of the bar editor's current value in the combo's
                ' item list. A value not found there gives -1 and falls to Case Else, which orders
                ' by room, class and name.
                Select Case cmbSapXepTheo.Items.IndexOf(btnSapXepTheo.EditValue)
                    Case 0
                        ' So_bao_danh is converted to INT so that, for example, 10 sorts after 9
                        ' rather than between 1 and 2. A non-numeric candidate number makes the
                        ' query fail, and the Catch reports it.
                        m_Sql = m_Sql & " ORDER BY CONVERT(INT,a.So_bao_danh)"
                    Case 1
                        m_Sql = m_Sql & " ORDER BY b.Ma_sv"
                    Case 2
                        ' Orders by class, then by the first letter of what dbo.getName returns,
                        ' then by that value, and finally by the full name as a tiebreaker.
                        m_Sql = m_Sql & " ORDER BY d.Ten_lop, Left(dbo.getName(b.Ho_ten), 1), dbo.getName(b.Ho_ten), b.Ho_ten "
                    Case 3
                        m_Sql = m_Sql & " ORDER BY Left(dbo.getName(b.Ho_ten), 1), dbo.getName(b.Ho_ten), b.Ho_ten"
                    Case Else
                        m_Sql = m_Sql & " ORDER BY a.ID_phong_thi, d.Ten_lop, Left(dbo.getName(b.Ho_ten), 1), dbo.getName(b.Ho_ten) "
                End Select

                Dim tbl As DataTable = Connect.SelectTable(m_Sql, False, CacheConnect.CacheExpiryTime.FiveMinutes)

                ' The count is taken before any hint row is added, so an empty room shows 0.
                labelTong_sv.Text = "Tổng số SV: " & tbl.Rows.Count

                ' An empty room gets one hint row telling the user to import through the
                ' right-click menu. It copies the room's ID_thi and ID_phong_thi so the import
                ' handler can still read them from the focused detail row.
                If tbl.Rows.Count = 0 Then
                    Dim newRow As DataRow = tbl.NewRow
                    newRow("Chon") = False
                    newRow("ID_ds_thi") = 0
                    newRow("ID_thi") = row("ID_thi_main")
                    newRow("ID_phong_thi") = row("ID_phong_thi")
                    newRow("ID_loai_doi_tuong_thi") = 0
                    newRow("Ma_sv") = "Chưa có sinh viên trong phòng"
                    newRow("Ho_ten") = "Hãy import sinh viên bằng menu phải"
                    tbl.Rows.Add(newRow)
                End If
                grcDanhSachChiTiet.DataSource = tbl
            Else
                grcDanhSachChiTiet.DataSource = Nothing
                labelTong_sv.Text = "Tổng số SV: 0"
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' A right click shows PopupMenu3 at the cursor. The guard reads the focused row of
    ''' grvDanhSach, so the menu appears only when that row exists, is not a new row and has a
    ''' non-negative handle.
    ''' </summary>
    Private Sub grvDanhSachChiTiet_MouseUp(sender As Object, e As MouseEventArgs) Handles grvDanhSachChiTiet.MouseUp
        Try
            If e.Button = Windows.Forms.MouseButtons.Right Then
                '//////////////////////////////////////////////
                Dim focusedRowHandle = grvDanhSach.FocusedRowHandle
                Dim DRV As DataRowView = CType(grvDanhSach.GetFocusedRow(), DataRowView)
                If (DRV Is Nothing OrElse DRV.IsNew) Then
                    Exit Sub
                End If
                '//////////////////////////////////////////////
                If focusedRowHandle >= 0 Then
                    PopupMenu3.ShowPopup(BarManager1, New Point(Control.MousePosition.X, Control.MousePosition.Y))
                Else
                    PopupMenu3.HidePopup()
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the checked students one statement at a time. No transaction is opened here, so if a
    ''' later statement fails, the earlier deletes stay done and the Catch only shows the message.
    ''' </summary>
    Private Sub btnXoaSinhVien_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnXoaSinhVien.ItemClick
        Dim dt As DataTable
        Try
            dt = GetChonGirdView(grvDanhSachChiTiet)
            If dt.Rows.Count > 0 Then
                If MessageBox.Show("Xác nhận xóa " & dt.Rows.Count & " sinh viên khỏi phòng này?", "Xác nhận",
                                  MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    For Each row As DataRow In dt.Rows
                        Connect.Execute("DELETE MARK_TochucThiChiTiet_TC WHERE ID_ds_thi = " & row("ID_ds_thi"))
                    Next
                    ' The log text reads Ten_phong from the focused room and Ten_mon from the
                    ' focused grvDanhSach row. If either row is missing, the exception is raised
                    ' after the deletes and the grid is not reloaded.
                    SaveLog(701037, LoaiSuKien.DangNhap, gobjUser.FullName & " xóa sinh viên khỏi phòng " & grvDanhSachPhong.GetFocusedDataRow()("Ten_phong") &
                                                         " môn " & grvDanhSach.GetFocusedDataRow()("Ten_mon"))
                    Thongbao("Thành công", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    ' Reloads the detail grid so the deleted students disappear and the total is
                    ' recounted.
                    grvDanhSachPhong_SelectionChanged(Nothing, Nothing)
                End If
            Else
                Thongbao("Bạn chưa chọn sinh viên nào", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Sets Chon only for rows of the bound view whose ID_ds_thi appears in the table from
    ''' GetFilteredGirdView. For example, if that table holds 5 of 30 IDs, only those 5 rows change.
    ''' </summary>
    Private Sub chkChonTatCaSinhVien_CheckedChanged(sender As Object, e As EventArgs) Handles chkChonTatCaSinhVien.CheckedChanged
        Try
            Dim dv As DataView = grvDanhSachChiTiet.DataSource
            Dim dt As DataTable = GetFilteredGirdView(grvDanhSachChiTiet).ToTable()
            For i As Integer = 0 To dv.Count - 1
                Dim rows() As DataRow = dt.Select("ID_ds_thi = " & dv(i)("ID_ds_thi"))
                If rows.Length > 0 Then
                    dv(i)("Chon") = chkChonTatCaSinhVien.Checked
                End If
            Next
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub btnImportExcel_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnImportExcel.ItemClick
        Try
            If MessageBox.Show("Để import sinh viên vào phòng, file excel cần những cột bắt buộc: Ma_sv, So_bao_danh, Ten_loai_doi_tuong, Hoc_ky_diem, Nam_hoc_diem, Dot_hoc_diem, Ghi_chu_thi", "Xác nhận",
                  MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                Dim f As frmImport = New frmImport
                f.StartPosition = FormStartPosition.CenterScreen
                f.ShowDialog()
                ' A Tag of True marks a completed import dialog, and f.dt then holds the sheet
                ' rows.
                If f.Tag = True Then
                    Dim dt As DataTable = f.dt
                    ' The exam and room IDs come from the focused detail row, which is either a
                    ' real student or the hint row of an empty room. Every imported student goes
                    ' into that one room.
                    Dim m_RowThiPhong As DataRow = grvDanhSachChiTiet.GetFocusedDataRow()
                    Dim dtLoaiDoiTuong As DataTable = Connect.SelectTable("SELECT ID_loai_doi_tuong_thi, Ky_hieu, Ten_loai_doi_tuong FROM TCT_PhanLoaiDoiTuongThi", False, CacheConnect.CacheExpiryTime.FiveMinutes)

                    ' Trang_thai is added when absent so that each row can carry its outcome into
                    ' the exported result file.
                    If Not dt.Columns.Contains("Trang_thai") Then dt.Columns.Add("Trang_thai")

                    ' The defaults come from the form's semester and year lookups, with batch set
                    ' to 1. These variables are never reset inside the loop, so a valid value on
                    ' one row carries forward. For example, row 1 with Hoc_ky_diem 2 followed by a
                    ' blank row 2 gives row 2 semester 2 as well.
                    Dim m_Hoc_ky_diem As Integer = luHocKy.EditValue
                    Dim m_Nam_hoc_diem As String = luNamHoc.Text
                    Dim m_Dot_hoc_diem As Integer = 1

                    For i As Integer = 0 To dt.Rows.Count - 1
                        ' ShowForm is called on every pass, and the description shows progress as
                        ' i+1 over the row total, for example 3/50.
                        SplashScreenManager.ShowForm(Me, GetType(waitForm), False, False, False)
                        SplashScreenManager.Default.SetWaitFormDescription(String.Format("Tiến độ: {0}/{1}", i + 1, dt.Rows.Count))
                        '//////////////////////////////////////////////////////
                        Dim row As DataRow = dt.Rows(i)
                        ' A Ma_sv column is assumed to exist. Rows with a blank code get a status
                        ' message and jump to BoQua3.
                        If String.IsNullOrEmpty(row("Ma_sv").ToString) Then
                            row("Trang_thai") = "Mã sinh viên không được để trống"
                            GoTo BoQua3
                        End If
                        Dim ID_loai_doi_tuong_thi As Integer = 0
                        If dt.Columns.Contains("Ten_loai_doi_tuong") Then
                            ' The sheet value is matched against either Ky_hieu or
                            ' Ten_loai_doi_tuong, with quotes doubled for DataTable filter syntax.
                            ' When nothing matches, the type ID stays 0.
                            Dim drLoaiDoiTuong As DataRow = dtLoaiDoiTuong.Select("Ky_hieu = '" & (row("Ten_loai_doi_tuong").ToString.Trim.Replace("'", "''")) & "' OR Ten_loai_doi_tuong = '" & (row("Ten_loai_doi_tuong").ToString.Trim.Replace("'", "''")) & "'").FirstOrDefault()
                            If Not IsNothing(drLoaiDoiTuong) Then
                                ID_loai_doi_tuong_thi = drLoaiDoiTuong("ID_loai_doi_tuong_thi")
                            End If
                        End If
                        ' The ISNULL wrapper makes the query always return exactly one row,
                        ' holding 0 when no student with that code has an STU_DanhSach entry.
                        Dim sql_id_sv As String = " SELECT ISNULL( " &
                                                        vbCrLf & " ( " &
                                                        vbCrLf & "     SELECT TOP 1 a.ID_sv FROM STU_HoSoSinhVien a JOIN " &
                                                        vbCrLf & "     STU_DanhSach b ON b.ID_sv = a.ID_sv " &
                                                        vbCrLf & "     WHERE a.Ma_sv = N'" & row("Ma_sv").ToString.Replace("'", "''") & "' " &
                                                        vbCrLf & " ),0) "
                        ' The ID is held as a string, so the not-found test compares it with "0".
                        Dim ID_sv As String = Connect.SelectTable(sql_id_sv, False, CacheConnect.CacheExpiryTime.FiveMinutes).Rows(0)(0)
                        If ID_sv = "0" Then
                            row("Trang_thai") = "Mã sinh viên không tồn tại trong cơ sở dữ liệu"
                            GoTo BoQua3
                        End If
                        If dt.Columns.Contains("Hoc_ky_diem") Then
                            If Not String.IsNullOrEmpty(row("Hoc_ky_diem").ToString) AndAlso IsNumeric(row("Hoc_ky_diem").ToString) Then
                                m_Hoc_ky_diem = row("Hoc_ky_diem").ToString
                            End If
                        End If
                        If dt.Columns.Contains("Nam_hoc_diem") Then
                            ' The sheet year replaces the current value only when IsNienKhoa
                            ' accepts it.
                            If Not String.IsNullOrEmpty(row("Nam_hoc_diem").ToString) AndAlso IsNienKhoa(row("Nam_hoc_diem").ToString()) Then
                                m_Nam_hoc_diem = row("Nam_hoc_diem").ToString
                            End If
                        End If
                        If dt.Columns.Contains("Dot_hoc_diem") Then
                            If Not String.IsNullOrEmpty(row("Dot_hoc_diem").ToString) AndAlso IsNumeric(row("Dot_hoc_diem").ToString) Then
                                m_Dot_hoc_diem = row("Dot_hoc_diem").ToString
                            End If
                        End If

                        '//////////////////////////////////////////////////////
                        Try
                            ' Declaring pars(8) creates nine slots, indices 0 through 8, one for
                            ' each stored procedure parameter.
                            Dim pars(8) As SqlClient.SqlParameter
                            pars(0) = New SqlClient.SqlParameter("@ID_thi", m_RowThiPhong("ID_thi"))
                            pars(1) = New SqlClient.SqlParameter("@ID_sv", ID_sv)
                            pars(2) = New SqlClient.SqlParameter("@ID_phong_thi", m_RowThiPhong("ID_phong_thi"))
                            pars(3) = New SqlClient.SqlParameter("@So_bao_danh", row("So_bao_danh").ToString)
                            pars(4) = New SqlClient.SqlParameter("@Ghi_chu_thi", row("Ghi_chu_thi").ToString)
                            pars(5) = New SqlClient.SqlParameter("@ID_loai_doi_tuong_thi", ID_loai_doi_tuong_thi)
                            pars(6) = New SqlClient.SqlParameter("@Hoc_ky_diem", m_Hoc_ky_diem)
                            pars(7) = New SqlClient.SqlParameter("@Nam_hoc_diem", m_Nam_hoc_diem)
                            pars(8) = New SqlClient.SqlParameter("@Dot_hoc_diem", m_Dot_hoc_diem)
                            ' Each insert runs in its own Try, so a failing row records its
                            ' exception message in Trang_thai and the loop moves on to the next
                            ' row.
                            Connect.ExecuteSP("TKB_MARK_TochucThiChiTiet_TC_Insert", pars)
                            row("Trang_thai") = "Thành công"
                        Catch ex As Exception
                            row("Trang_thai") = ex.Message
                        End Try
' Skipped rows jump here, keeping the status set earlier and going straight to the next row.
BoQua3:
                    Next

                    ' The wait form is closed before the message box so the box is not hidden. The
                    ' Finally block closes it again after errors.
                    SplashScreenManager.CloseForm(False)
                    MessageBox.Show("Hoàn thành, bấm Ok để trích xuất file kết quả",
                                   "Thông báo",
                                   MessageBoxButtons.OK,
                                   MessageBoxIcon.Information)
                    grvDanhSachPhong_SelectionChanged(Nothing, Nothing)
                    ' Exports the sheet rows together with their Trang_thai results.
                    ExportDataTableToExcel(dt)
                End If
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    ''' <summary>
    ''' Assigns sequential candidate numbers to every student in the checked rooms. All planned
    ''' numbers are checked for clashes before any update is written.
    ''' </summary>
    Private Sub btnDanhSoBaoDanh_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnDanhSoBaoDanh.ItemClick

        Try
            Dim dt As DataTable = GetChonGirdView(grvDanhSachPhong)
            Dim dv As DataView = grvDanhSachPhong.DataSource
            If dt.Rows.Count > 0 Then
                ' The entries are converted to Integer implicitly. A non-numeric entry throws, and
                ' the Catch reports it.
                Dim So_bat_dau As Integer = InputBox("Nhập số bắt đầu", "Nhập số bắt đầu", "1")
                Dim Do_dai As Integer = InputBox("Nhập độ dài số báo danh", "Nhập số bắt đầu", "3")
                Dim check As Boolean = False

                ' These are comma lists of the checked room IDs and of every room ID in the grid's
                ' view, used in the IN clauses below.
                Dim m_ListID_phong_thi As String = GetTableList(dt, "ID_phong_thi")
                Dim m_AllID_phong_thi As String = GetTableList(dv.ToTable, "ID_phong_thi")

                ' Students from all checked rooms come back in one list ordered by room, class and
                ' name, so numbering runs continuously from one checked room to the next.
                Dim tblSBD As DataTable = Connect.SelectTable(" SELECT a.*, b.Ho_ten, b.Ma_sv FROM MARK_TochucThiChiTiet_TC a JOIN " &
                                 " STU_HoSoSinhVien b ON b.ID_sv = a.ID_sv JOIN " &
                                 " STU_DanhSach c ON c.ID_sv = b.ID_sv JOIN " &
                                 " STU_Lop d ON d.ID_lop = c.ID_lop " &
                                 " WHERE a.ID_phong_thi IN (" & m_ListID_phong_thi & ") " &
                                 " ORDER BY a.ID_phong_thi, d.Ten_lop, LEFT(dbo.getName(b.Ho_ten),1), dbo.getName(b.Ho_ten)", False, CacheConnect.CacheExpiryTime.FiveMinutes)

                For i As Integer = 0 To tblSBD.Rows.Count - 1
                    ' With a start of 1 and a length of 3, the numbers are 001, 002 and so on, and
                    ' i=9 gives 010. A number longer than the length keeps all its digits, for
                    ' example 1000 stays 1000.
                    Dim m_SBD As String = (So_bat_dau + i).ToString("D" & Do_dai)
                    ' A clash counts only in rooms of the view that are not being renumbered.
                    ' Numbers already in the checked rooms are ignored because the second pass
                    ' overwrites them.
                    check = Connect.SelectTable(" IF EXISTS(SELECT ID_ds_thi FROM MARK_TochucThiChiTiet_TC WHERE So_bao_danh = N'" & m_SBD & "' AND ID_phong_thi IN (" & m_AllID_phong_thi & ") AND ID_phong_thi NOT IN (" & m_ListID_phong_thi & "))" &
                                      "       BEGIN" &
                                      "           SELECT 1" &
                                      "       END" &
                                      "   ELSE" &
                                      "       BEGIN" &
                                      "           SELECT 0" &
                                      "       END", False, CacheConnect.CacheExpiryTime.FiveMinutes).Rows(0)(0)
                    ' The first clash stops the whole operation before any number is written.
                    If check Then
                        Thongbao("Số báo danh " & m_SBD & " đã tồn tại trong các phòng còn lại", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                        Exit Sub
                    End If
                Next

                ' Recomputes the same numbers in the same row order as the check pass and writes
                ' each one by ID_ds_thi.
                For i As Integer = 0 To tblSBD.Rows.Count - 1
                    Dim m_SBD As String = (So_bat_dau + i).ToString("D" & Do_dai)
                    Connect.Execute("UPDATE MARK_TochucThiChiTiet_TC SET So_bao_danh = N'" & m_SBD & "' WHERE ID_ds_thi = " & tblSBD.Rows(i)("ID_ds_thi"))
                Next
                ' The detail grid is not reloaded here, so it keeps showing the old numbers until
                ' a room is selected again.
                Thongbao("Thành công", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Else
                Thongbao("Chưa chọn phòng nào", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try


    End Sub

End Class
