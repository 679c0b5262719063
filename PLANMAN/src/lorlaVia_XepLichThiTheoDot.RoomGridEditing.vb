' Handles edits in the room grid of the exam-scheduling form and writes each accepted change
' straight to TCT_DotThi_Phong. Both handlers first pass the row's ID_dot_thi_phong and
' mDanhSachKeHoachThiKhoa to mdlCommon.CheckPhongThiKhoa, and stop when it returns a message. A
' grid edit that is refused or declined is undone by writing previousCellValue back while
' isUpdatingCellValue is True, so the CellValueChanged event this raises again skips every branch.
' Choosing an exam date can run teacher, room and student clash checks before SetNgayThi stores
' it, and SetViewLich then refreshes the view.
Imports System.ComponentModel.Design
Imports System.Runtime.CompilerServices
Imports System.Text.RegularExpressions
Imports DevExpress.Utils.Behaviors.Common.FixedBands
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraSplashScreen
Imports ESSConnect

Partial Public Class lorlaVia_XepLichThiTheoDot
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Dispatches on the edited column. So_tiet, Ghi_chu, isEdit, Ten_lops and Ten_lop_hps each
    ''' have their own branch and database write. Other columns only go through the lock check.
    ''' </summary>
    Private Sub grvDanhSachPhong_CellValueChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles grvDanhSachPhong.CellValueChanged
        Try
            If IsNothing(grvDanhSachPhong.GetFocusedDataRow()) Then Return

            Dim focusedRow As DataRow = grvDanhSachPhong.GetFocusedDataRow()
            Dim rowHandle As Integer = e.RowHandle
            Dim columnName As String = e.Column.FieldName

            ' The lock check runs for every column. Its warning is skipped while a revert is in
            ' progress, so the nested event raised by the revert falls through the branches below
            ' without acting.
            Dim message As String = mdlCommon.CheckPhongThiKhoa(focusedRow("ID_dot_thi_phong"), mDanhSachKeHoachThiKhoa)
            If Not String.IsNullOrEmpty(message) AndAlso Not isUpdatingCellValue Then
                MessageBox.Show(message, "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                ' SetRowCellValue raises CellValueChanged again. The flag makes that nested call a
                ' no-op, and it is cleared straight after so the user's next edit is handled
                ' normally.
                isUpdatingCellValue = True
                grvDanhSachPhong.SetRowCellValue(rowHandle, columnName, previousCellValue)
                isUpdatingCellValue = False
                Return
            End If

            If e.Column.FieldName = "So_tiet" AndAlso Not isUpdatingCellValue Then
                Dim SoTiet As Object = grvDanhSachPhong.GetRowCellValue(e.RowHandle, "So_tiet")
                If IsNumeric(SoTiet) Then
                    Dim ID_dot_thi As Integer = focusedRow("ID_dot_thi")
                    Dim ID_mons As String = focusedRow("ID_mons")
                    Dim ID_thanh_phan_thi As String = focusedRow("ID_thanh_phan_thi")
                    Dim Group As String = focusedRow("Group")

                    ' ID_dot_thi is an Integer, so it is put into the SQL text directly. The
                    ' string key parts go in as parameters.
                    Dim sqlParaSoTiet(3) As SqlClient.SqlParameter
                    sqlParaSoTiet(0) = New SqlClient.SqlParameter("@So_tiet", SoTiet)
                    sqlParaSoTiet(1) = New SqlClient.SqlParameter("@ID_mons", ID_mons)
                    sqlParaSoTiet(2) = New SqlClient.SqlParameter("@ID_thanh_phan_thi", ID_thanh_phan_thi)
                    sqlParaSoTiet(3) = New SqlClient.SqlParameter("@Group", Group)

                    ' The new period count is saved for every room that shares this exam-round,
                    ' subject, component and group key, not only for the edited row.
                    Connect.Execute($"UPDATE TCT_DotThi_Phong SET So_tiet = @So_tiet WHERE ID_dot_thi = {ID_dot_thi} AND ID_mons = @ID_mons AND ID_thanh_phan_thi = @ID_thanh_phan_thi AND [Group] = @Group", sqlParaSoTiet)
                    If IsNumeric(focusedRow("Tu_tiet")) Then
                        Dim tu_tiet As Integer = focusedRow("Tu_tiet")
                        ' The row's Integer Tu_tiet is added to the Object So_tiet by late binding
                        ' before the concatenation. For example, Tu_tiet 3 and So_tiet 2 select
                        ' Tiet = 3 in mdtTiet. If no row matches, the database has already been
                        ' updated but the grid rows are left as they were.
                        Dim den_tiet As DataRow() = mdtTiet.Select("Tiet = " & tu_tiet + SoTiet - 2)
                        If den_tiet.Length > 0 Then
                            ' Every row in the bound DataView with the same four-part key gets the
                            ' new count and the end time from the first matching mdtTiet row, so
                            ' sibling rooms stay consistent on screen.
                            Dim dataView As DataView = grvDanhSachPhong.DataSource
                            For i As Integer = 0 To dataView.Count - 1
                                If dataView(i)("ID_dot_thi") = ID_dot_thi And
                                   dataView(i)("ID_mons") = ID_mons And
                                   dataView(i)("ID_thanh_phan_thi") = ID_thanh_phan_thi And
                                   dataView(i)("Group") = Group Then
                                    dataView(i)("So_tiet") = SoTiet
                                    dataView(i)("Gio_ket_thuc") = den_tiet(0)("Gio_ket_thuc")
                                    dataView(i)("Gio_ket_thuc_code") = den_tiet(0)("Gio_ket_thuc_code")
                                End If
                            Next
                        End If
                    End If
                Else
                    ' A non-numeric count is reverted before the warning is shown, and nothing is
                    ' written to the database.
                    isUpdatingCellValue = True
                    grvDanhSachPhong.SetRowCellValue(rowHandle, columnName, previousCellValue)
                    isUpdatingCellValue = False
                    MessageBox.Show("Phát hiện giá trị số tiết không hợp lệ, hãy kiểm tra lại", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If
            End If
            If e.Column.FieldName = "Ghi_chu" AndAlso Not isUpdatingCellValue Then
                If MessageBox.Show("Xác nhận cập nhật ghi chú cho phòng thi này ?", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = vbYes Then
                    ' The note is saved for this single room only. Declining the prompt restores
                    ' the old text.
                    Dim idDotThiPhong As Integer = grvDanhSachPhong.GetDataRow(rowHandle)("ID_dot_thi_phong")
                    Dim ghiChu As String = grvDanhSachPhong.GetDataRow(rowHandle)("Ghi_chu").ToString()
                    Dim sqlPara(0) As SqlClient.SqlParameter
                    sqlPara(0) = New SqlClient.SqlParameter("@Ghi_chu", ghiChu)

                    Connect.Execute("UPDATE TCT_DotThi_Phong SET Ghi_chu = @Ghi_chu WHERE ID_dot_thi_phong = " & idDotThiPhong, sqlPara)
                Else
                    isUpdatingCellValue = True
                    grvDanhSachPhong.SetRowCellValue(rowHandle, columnName, previousCellValue)
                    isUpdatingCellValue = False
                End If
            End If
            If e.Column.FieldName = "isEdit" AndAlso Not isUpdatingCellValue Then
                Dim isEdit As Integer = 0
                ' CBool is given the cell's text, so "True" or "False" converts. An empty value
                ' throws, and the Catch below reports the error.
                If CBool(grvDanhSachPhong.GetDataRow(rowHandle)("isEdit").ToString()) Then
                    If MessageBox.Show("Khi bật thuộc tính chỉnh sửa này, bạn có thể tự chỉnh sửa và lưu thông tin lớp hành chính, lớp học phần của phòng thi này.", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = vbYes Then
                        isEdit = 1
                    Else
                        isUpdatingCellValue = True
                        grvDanhSachPhong.SetRowCellValue(rowHandle, columnName, previousCellValue)
                        isUpdatingCellValue = False
                    End If
                Else
                    isEdit = 0
                End If
                ' This write runs in every case. When the user declines to enable editing, the
                ' cell is reverted and 0 is stored.
                Dim idDotThiPhong As Integer = grvDanhSachPhong.GetDataRow(rowHandle)("ID_dot_thi_phong")
                Dim sqlParaIsEdit(0) As SqlClient.SqlParameter
                sqlParaIsEdit(0) = New SqlClient.SqlParameter("@isEdit", isEdit)

                Connect.Execute("UPDATE TCT_DotThi_Phong SET isEdit = @isEdit WHERE ID_dot_thi_phong = " & idDotThiPhong, sqlParaIsEdit)
            End If
            ' Both class-name columns share one branch, and both are written together from the
            ' row's current values.
            If Split("Ten_lops,Ten_lop_hps", ",").Contains(e.Column.FieldName) AndAlso Not isUpdatingCellValue Then
                ' Class names can only be changed on rooms whose isEdit flag is already on.
                ' Otherwise the edit is reverted.
                If Not CBool(grvDanhSachPhong.GetDataRow(rowHandle)("isEdit").ToString()) Then
                    MessageBox.Show("Phòng thi này chưa bật thuộc tính chỉnh sửa, bạn không thể thay đổi thông tin này./.", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Question)
                    isUpdatingCellValue = True
                    grvDanhSachPhong.SetRowCellValue(rowHandle, columnName, previousCellValue)
                    isUpdatingCellValue = False
                    Return
                End If
                If MessageBox.Show($"Xác nhận cập nhật {e.Column.Caption} cho phòng thi này ?", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = vbYes Then
                    Dim idDotThiPhong As Integer = grvDanhSachPhong.GetDataRow(rowHandle)("ID_dot_thi_phong")
                    Dim sqlParas(1) As SqlClient.SqlParameter
                    sqlParas(0) = New SqlClient.SqlParameter("@Ten_lops", grvDanhSachPhong.GetDataRow(rowHandle)("Ten_lops").ToString())
                    sqlParas(1) = New SqlClient.SqlParameter("@Ten_lop_hps", grvDanhSachPhong.GetDataRow(rowHandle)("Ten_lop_hps").ToString())

                    Connect.Execute("UPDATE TCT_DotThi_Phong SET Ten_lops = @Ten_lops, Ten_lop_hps = @Ten_lop_hps WHERE ID_dot_thi_phong = " & idDotThiPhong, sqlParas)
                Else
                    isUpdatingCellValue = True
                    grvDanhSachPhong.SetRowCellValue(rowHandle, columnName, previousCellValue)
                    isUpdatingCellValue = False
                End If
            End If
        Catch ex As Exception
            ' Any failure in the branches above, including a failed database write, ends up here
            ' as a message. Nothing is retried.
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally

        End Try
    End Sub

    ''' <summary>
    ''' Runs when a date is picked in the lookup for the focused room. An empty choice leads to
    ''' removing the date. A real date goes through the enabled clash checks, and any clash stops it
    ''' before SetNgayThi is called.
    ''' </summary>
    Private Sub luNgayThi_EditValueChanged(sender As Object, e As EventArgs) Handles luNgayThi.EditValueChanged
        Try
            ' The wait form is opened before the early returns. The Finally block closes it on
            ' every path out of this handler.
            SplashScreenManager.ShowForm(Me, GetType(waitForm), False, False, False)
            SplashScreenManager.Default.SetWaitFormDescription("Đang kiểm tra các điều kiện...")
            Dim focusedRow As DataRow = grvDanhSachPhong.GetFocusedDataRow()
            If IsNothing(focusedRow) Then Return

            Dim message As String = mdlCommon.CheckPhongThiKhoa(focusedRow("ID_dot_thi_phong"), mDanhSachKeHoachThiKhoa)
            If Not String.IsNullOrEmpty(message) Then
                MessageBox.Show(message, "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return
            End If

            Dim luNgayThi As LookUpEdit = sender
            ' The chosen key is resolved to its row in the lookup's data source. A non-date
            ' Ngay_thi there is treated as clearing the exam date.
            Dim row As Object = luNgayThi.Properties.GetDataSourceRowByKeyValue(luNgayThi.EditValue)
            Dim ngay_thi As Date
            If IsDate(row("Ngay_thi")) Then
                ngay_thi = row("Ngay_thi")
            Else
                ' The wait form is closed first so the confirmation box is not hidden behind it.
                SplashScreenManager.CloseForm(False)
                Dim res As DialogResult = MessageBox.Show("Xác nhận xóa ngày thi của môn này?", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                If res = vbNo Then
                    ' When the user declines, the wait form is reopened for the restore and the
                    ' refresh. The grid cell gets back the row's stored Ngay_thi as text.
                    SplashScreenManager.ShowForm(Me, GetType(waitForm), False, False, False)
                    SplashScreenManager.Default.SetWaitFormDescription("Đang kiểm tra các điều kiện...")
                    grvDanhSachPhong.SetRowCellValue(grvDanhSachPhong.FocusedRowHandle, "Ngay_thi", focusedRow("Ngay_thi").ToString())
                    SetViewLich()
                    Exit Sub
                End If
                RemoveNgayThi(focusedRow)
                SetViewLich()
                Exit Sub
            End If
            ' Missing or non-numeric period values stay 0, which skips every clash check below.
            Dim tu_tiet As Integer = 0
            Dim so_tiet As Integer = 0
            If IsNumeric(focusedRow("Tu_tiet").ToString()) Then
                tu_tiet = focusedRow("Tu_tiet").ToString()
            End If
            If IsNumeric(focusedRow("So_tiet").ToString()) Then
                so_tiet = focusedRow("So_tiet").ToString()
            End If
            Dim id_dot_thi_phong As Integer = focusedRow("ID_dot_thi_phong")

            ' The two check boxes switch checks off when ticked. Teacher and room checks run if at
            ' least one of the student checks is still enabled and the room has a start period and
            ' a period count.
            If ((Not chkCheckTrung.Checked) Or (Not chkCheckTrungLichThi.Checked)) And tu_tiet > 0 And so_tiet > 0 Then
                Dim gio_bat_dau As Integer = focusedRow("Gio_bat_dau_code")
                Dim gio_ket_thuc As Integer = focusedRow("Gio_ket_thuc_code")
                If IsNumeric(focusedRow("ID_cb_coi_thi1").ToString()) Then
                    ' On a teacher or room clash the date is removed from the row with
                    ' RemoveNgayThi, and the handler exits before any student query.
                    If CheckTrungGiaoVien1(focusedRow("ID_cb_coi_thi1"), ngay_thi, gio_bat_dau, gio_ket_thuc, id_dot_thi_phong) Then
                        Thongbao("Giáo viên 1 đã trùng lịch", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                        RemoveNgayThi(focusedRow)
                        Exit Sub
                    End If
                End If
                If IsNumeric(focusedRow("ID_cb_coi_thi2").ToString()) Then
                    If CheckTrungGiaoVien2(focusedRow("ID_cb_coi_thi2"), ngay_thi, gio_bat_dau, gio_ket_thuc, id_dot_thi_phong) Then
                        Thongbao("Giáo viên 2 đã trùng lịch", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                        RemoveNgayThi(focusedRow)
                        Exit Sub
                    End If
                End If
                If IsNumeric(focusedRow("ID_phong").ToString()) Then
                    If CheckTrungPhong(focusedRow("ID_phong"), ngay_thi, gio_bat_dau, gio_ket_thuc, id_dot_thi_phong) Then
                        Thongbao("Phòng học đã trùng lịch", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                        RemoveNgayThi(focusedRow)
                        Exit Sub
                    End If
                End If
                ' Student checks need a positive split class size. The text value is compared with
                ' 0 by late-bound conversion.
                If IsNumeric(focusedRow("Si_so_da_chia").ToString()) Then
                    If focusedRow("Si_so_da_chia").ToString() > 0 Then
                        Dim so_thu As Integer = ConvertDateToInteger(ngay_thi)
                        Dim dsIdPhongThi As String = ""
                        ' With per-room scheduling only this room is checked. Otherwise every grid
                        ' row with the same four-part key is collected, for example "11,12,15".
                        ' The focused row matches its own key, so the list holds at least its own
                        ' id.
                        If chkChoPhepXepLichTheoTungPhong.Checked Then
                            dsIdPhongThi = focusedRow("ID_dot_thi_phong")
                        Else
                            For i As Integer = 0 To grvDanhSachPhong.DataRowCount - 1
                                If grvDanhSachPhong.GetRowCellValue(i, "ID_dot_thi") = focusedRow("ID_dot_thi") And
                                    grvDanhSachPhong.GetRowCellValue(i, "ID_mons") = focusedRow("ID_mons") And
                                    grvDanhSachPhong.GetRowCellValue(i, "ID_thanh_phan_thi") = focusedRow("ID_thanh_phan_thi") And
                                    grvDanhSachPhong.GetRowCellValue(i, "Group") = focusedRow("Group") Then
                                    dsIdPhongThi &= grvDanhSachPhong.GetRowCellValue(i, "ID_dot_thi_phong") & ","
                                End If
                            Next
                            ' Removes the trailing comma so the list can go straight into the SQL
                            ' IN clauses.
                            If dsIdPhongThi.Length > 0 Then dsIdPhongThi = dsIdPhongThi.Substring(0, dsIdPhongThi.Length - 1)
                        End If
                        If Not chkCheckTrungLichThi.Checked Then
                            ' Rooms in dsIdPhongThi are left out with NOT IN, so the group's own
                            ' rooms never count as a clash with themselves. A row clashes when its
                            ' slot starts at or before gio_ket_thuc and ends at or after
                            ' gio_bat_dau.
                            Dim dtThiTrungMon As DataTable = Connect.SelectTable(" SELECT d.Ten_mon, a.Ten_phong, a.Ngay_thi, tg.Gio_bat_dau, l.Ten_lop, c.Ma_sv, c.Ho_ten " &
                        " FROM TCT_DotThi_Phong a JOIN 
TCT_DotThi_ThiSinh b ON b.ID_dot_thi_phong = a.ID_dot_thi_phong LEFT JOIN 
dmGioThi tg ON tg.Tiet = a.Tu_tiet LEFT JOIN 
dmGioThi dg ON dg.Tiet = (a.Tu_tiet + a.So_tiet -1) And a.Tu_tiet > -1 JOIN 
STU_HoSoSinhVien c ON c.ID_sv = b.ID_sv JOIN 
STU_DanhSach ds ON c.ID_sv = ds.ID_sv JOIN 
STU_Lop l ON l.ID_lop = ds.ID_lop JOIN 
dmMonHoc d ON a.ID_mons = d.ID_mon 
WHERE a.ID_dot_thi_phong NOT IN (" & dsIdPhongThi & ") AND 
b.ID_sv IN (SELECT ID_sv FROM TCT_DotThi_ThiSinh WHERE ID_dot_thi_phong IN (" & dsIdPhongThi & ")) AND 
CONVERT(DATE,a.Ngay_thi) = '" & ConvertDateToStringSql(ngay_thi) & "' AND 
CONVERT(INT,tg.Gio_bat_dau_code) <= " & gio_ket_thuc & " AND 
CONVERT(INT,dg.Gio_ket_thuc_code) >= " & gio_bat_dau & " " &
                        "ORDER BY d.Ten_mon, a.Ten_phong, a.Ngay_thi, tg.Gio_bat_dau, l.Ten_lop, c.Ma_sv, c.Ho_ten", False, CacheConnect.CacheExpiryTime.FiveMinutes)
                            ' Any row found means a student already sits another exam in an
                            ' overlapping slot. The date is not saved, and the user may export the
                            ' details to Excel.
                            If dtThiTrungMon.Rows.Count > 0 Then
                                If MessageBox.Show("Có sinh viên trùng với lịch thi môn " & GetTableList(dtThiTrungMon, "Ten_mon") & ". Nhấn Yes để xuất chi tiết, nhấn No để thoát.", "Thông báo", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = vbYes Then
                                    ExportDataTableToExcel(dtThiTrungMon)
                                End If
                                Exit Sub
                            End If
                        End If
                        ' Looks for students in these rooms who have a class session on the same
                        ' weekday. That weekday is the value so_thu gets from
                        ' ConvertDateToInteger. The session's date range must cover the exam day
                        ' and its periods must overlap the exam slot. The query returns Thu and
                        ' Tiet offset by 2 and 1.
                        If Not chkCheckTrung.Checked Then
                            Dim dtLichHocTrung As DataTable = Connect.SelectTable("SELECT mh.Ten_mon, b.Ten_lop_hp, (d.Thu +2) AS Thu, (d.Tiet +1) AS Tiet, d.Tu_tuan, d.Den_tuan, l.Ten_lop, e.Ma_sv, e.Ho_ten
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
WHERE a.ID_sv IN (SELECT ID_sv FROM TCT_DotThi_ThiSinh WHERE ID_dot_thi_phong IN (" & dsIdPhongThi & ")) AND d.Thu = " & so_thu & " AND d.Tu_ngay <= '" & ConvertDateToStringSql(ngay_thi) & "' AND d.Den_ngay >= '" & ConvertDateToStringSql(ngay_thi) & "' AND CONVERT(INT,tg.Gio_bat_dau_code) <= " & gio_ket_thuc & " AND CONVERT(INT,dg.Gio_ket_thuc_code) >= " & gio_bat_dau & "
ORDER BY mh.Ten_mon, b.Ten_lop_hp", False, CacheConnect.CacheExpiryTime.FiveMinutes)
                            ' As with exam clashes, a timetable clash leaves the date unsaved and
                            ' only offers an Excel export of the affected students.
                            If dtLichHocTrung.Rows.Count > 0 Then
                                If MessageBox.Show("Có sinh viên trùng với lịch học môn " & GetTableList(dtLichHocTrung, "Ten_mon") & ". Nhấn Yes để xuất chi tiết, nhấn No để thoát.", "Thông báo", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = vbYes Then
                                    ExportDataTableToExcel(dtLichHocTrung)
                                End If
                                Exit Sub
                            End If
                        End If
                    End If
                End If
            End If
            ' Reached only when no check stopped the handler. The date is stored through
            ' SetNgayThi and the schedule view is rebuilt.
            SetNgayThi(focusedRow, ngay_thi)
            SetViewLich()
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            ' Also runs after the early Return statements, so the wait form opened at the top is
            ' always closed.
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub
End Class
