' Handles drops onto the room list grid and the schedule grid, both feeding one handler that
' branches on the target grid's name. A staff or room row dropped on a column of the room list
' assigns that person or room to every ticked row and to the row under the cursor. A room row
' dropped on a cell of the schedule grid sets the exam date and start period, either for that room
' alone or for its whole group. Each path runs a lock check, then optional clash checks, then
' updates the bound rows and TCT_DotThi_Phong row by row. A wait form opened at the start is
' closed in Finally on every exit.
Imports DevExpress.Data.Helpers
Imports DevExpress.Utils.Extensions
Imports DevExpress.XtraGrid
Imports System.Data.SqlClient
Imports ESSConnect
Imports DevExpress.Skins
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.Data
Imports DevExpress.Utils
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports PLANMAN.Core
Imports DevExpress.XtraBars.Docking2010.Views
Imports DevExpress.Utils.Menu
Imports DevExpress.Utils.VisualEffects

Partial Public Class lorlaVia_XepLichThiTheoDot
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Serves both grids; sender decides the branch through grid.Name. Data that is not a DataRow
    ''' is ignored, although Finally still calls CloseForm.
    ''' </summary>
    Private Sub grcDanhSachPhong_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles grcDanhSachPhong.DragDrop, grcDanhSach.DragDrop
        Try
            If e.Data.GetDataPresent(GetType(DataRow)) Then
                ' The wait form is shown only once a DataRow drag is confirmed. The early Exit Sub
                ' returns below rely on Finally to close it.
                DevExpress.XtraSplashScreen.SplashScreenManager.ShowForm(Me, GetType(waitForm), False, False, False)
                DevExpress.XtraSplashScreen.SplashScreenManager.Default.SetWaitFormDescription("Đang kiểm tra các điều kiện...")
                Dim grid As GridControl = TryCast(sender, GridControl)
                Dim dataTable As DataTable = TryCast(grid.DataSource, DataTable)
                ' Retrieve the dragged row.
                Dim rowToInsert As DataRow = TryCast(e.Data.GetData(GetType(DataRow)), DataRow)
                Select Case grid.Name
                    Case "grcDanhSachPhong"
                        ' A row dropped back onto the table it came from does nothing. Only rows
                        ' dragged in from another grid's table are handled.
                        If rowToInsert IsNot Nothing AndAlso dataTable IsNot Nothing AndAlso rowToInsert.Table IsNot dataTable Then
                            ' DragEventArgs gives screen coordinates, so they are converted to
                            ' client coordinates before hit testing. The resulting row and column
                            ' choose both the target room and the field being assigned.
                            Dim hi As GridHitInfo = grvDanhSachPhong.CalcHitInfo(grid.PointToClient(New Point(e.X, e.Y)))
                            Dim rowIndex As Integer = hi.RowHandle
                            ' The room's ID is read from the row under the cursor. It is used for
                            ' the lock check, to exclude that room from clash checks, and to match
                            ' the target row in the loops below.
                            Dim id_dot_thi_phong As Integer = grvDanhSachPhong.GetRowCellValue(rowIndex, "ID_dot_thi_phong")
                            Dim thongtinKeHoachThiKhoa As String = CheckPhongThiKhoa(id_dot_thi_phong, mDanhSachKeHoachThiKhoa)
                            ' A non-empty lock message blocks the drop, unless isUpdatingCellValue
                            ' is True, in which case the lock is ignored.
                            If Not String.IsNullOrEmpty(thongtinKeHoachThiKhoa) AndAlso Not isUpdatingCellValue Then
                                MessageBox.Show(thongtinKeHoachThiKhoa, "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                Exit Sub
                            End If
                            ' A dragged staff row, recognised by its ID_cb column, dropped on the
                            ' Giao_vien1 column assigns the first invigilator. Each field block
                            ' below is tested separately, and the column name picks at most one of
                            ' them.
                            If rowToInsert.Table.Columns.Contains("ID_cb") And hi.Column.FieldName.ToString = "Giao_vien1" Then
                                ' The clash check runs unless both checkboxes are ticked. Ticking
                                ' only one of them still leaves the check on.
                                If Not chkCheckTrung.Checked Or Not chkCheckTrungLichThi.Checked Then
                                    ' If the target row has no valid date or numeric start and end
                                    ' codes, the clash check is skipped and the assignment goes
                                    ' ahead unchecked.
                                    If IsDate(grvDanhSachPhong.GetRowCellValue(rowIndex, "Ngay_thi").ToString) Then
                                        Dim ngaythi As Date = grvDanhSachPhong.GetRowCellValue(rowIndex, "Ngay_thi")
                                        If IsNumeric(grvDanhSachPhong.GetRowCellValue(rowIndex, "Gio_bat_dau_code").ToString) And IsNumeric(grvDanhSachPhong.GetRowCellValue(rowIndex, "Gio_ket_thuc_code").ToString) Then
                                            Dim tgbd As Integer = grvDanhSachPhong.GetRowCellValue(rowIndex, "Gio_bat_dau_code")
                                            Dim tgkt As Integer = grvDanhSachPhong.GetRowCellValue(rowIndex, "Gio_ket_thuc_code")
                                            If CheckTrungGiaoVien1(rowToInsert("ID_cb"), ngaythi, tgbd, tgkt, id_dot_thi_phong) = True Then
                                                Thongbao("Giáo viên này bị trùng lịch", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                                                Exit Sub
                                            End If
                                        End If
                                    End If
                                End If
                                ' The view's DataSource is the DataView over the room table, so
                                ' writing to dv1 rows changes the grid rows directly.
                                Dim dv1 As DataView = grvDanhSachPhong.DataSource
                                For i As Integer = 0 To dv1.Count - 1
                                    ' A row is updated if it is ticked or if it is the drop
                                    ' target. Or evaluates both sides, and the Chon text is
                                    ' converted to Boolean. Dropping on one row with three others
                                    ' ticked therefore updates four rooms.
                                    If dv1(i)("Chon").ToString Or dv1(i)("ID_dot_thi_phong").ToString = id_dot_thi_phong Then
                                        dv1(i)("ID_cb_coi_thi1") = rowToInsert("ID_cb")
                                        dv1(i)("Giao_vien1") = rowToInsert("Ho_ten")
                                        ' Each matched room is written to the database at once,
                                        ' one UPDATE per row. Rows already updated stay changed if
                                        ' a later statement throws.
                                        Connect.Execute("UPDATE TCT_DotThi_Phong SET ID_cb_coi_thi1 = '" & rowToInsert("ID_cb") & "'  WHERE ID_dot_thi_phong = " & dv1(i)("ID_dot_thi_phong"))
                                    End If
                                Next
                                ' The schedule view is refreshed only after the whole loop, so it
                                ' reflects every room changed in this drop.
                                SetViewLich()
                            End If
                            ' Same flow as the first invigilator, but for the second: it uses
                            ' CheckTrungGiaoVien2 and writes ID_cb_coi_thi2.
                            If rowToInsert.Table.Columns.Contains("ID_cb") And hi.Column.FieldName.ToString = "Giao_vien2" Then
                                If Not chkCheckTrung.Checked Or Not chkCheckTrungLichThi.Checked Then
                                    If IsDate(grvDanhSachPhong.GetRowCellValue(rowIndex, "Ngay_thi").ToString) Then
                                        Dim ngaythi As Date = grvDanhSachPhong.GetRowCellValue(rowIndex, "Ngay_thi")
                                        If IsNumeric(grvDanhSachPhong.GetRowCellValue(rowIndex, "Gio_bat_dau_code").ToString) And IsNumeric(grvDanhSachPhong.GetRowCellValue(rowIndex, "Gio_ket_thuc_code").ToString) Then
                                            Dim tgbd As Integer = grvDanhSachPhong.GetRowCellValue(rowIndex, "Gio_bat_dau_code")
                                            Dim tgkt As Integer = grvDanhSachPhong.GetRowCellValue(rowIndex, "Gio_ket_thuc_code")
                                            If CheckTrungGiaoVien2(rowToInsert("ID_cb"), ngaythi, tgbd, tgkt, id_dot_thi_phong) = True Then
                                                Thongbao("Giáo viên này bị trùng lịch", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                                                Exit Sub
                                            End If
                                        End If
                                    End If
                                End If
                                Dim dv2 As DataView = grvDanhSachPhong.DataSource
                                For i As Integer = 0 To dv2.Count - 1
                                    If dv2(i)("Chon").ToString Or dv2(i)("ID_dot_thi_phong").ToString = id_dot_thi_phong Then
                                        dv2(i)("ID_cb_coi_thi2") = rowToInsert("ID_cb")
                                        dv2(i)("Giao_vien2") = rowToInsert("Ho_ten")
                                        Connect.Execute("UPDATE TCT_DotThi_Phong SET ID_cb_coi_thi2 = '" & rowToInsert("ID_cb") & "' WHERE ID_dot_thi_phong = " & dv2(i)("ID_dot_thi_phong"))
                                    End If
                                Next

                                SetViewLich()
                            End If
                            ' The support teacher is assigned without any clash check. This block
                            ' also does not call SetViewLich.
                            If rowToInsert.Table.Columns.Contains("ID_cb") And hi.Column.FieldName.ToString = "Giao_vien_ho_tro" Then
                                Dim dv2 As DataView = grvDanhSachPhong.DataSource
                                For i As Integer = 0 To dv2.Count - 1
                                    If dv2(i)("Chon").ToString Or dv2(i)("ID_dot_thi_phong").ToString = id_dot_thi_phong Then
                                        dv2(i)("ID_cb_ho_tro") = rowToInsert("ID_cb")
                                        dv2(i)("Giao_vien_ho_tro") = rowToInsert("Ho_ten")
                                        Connect.Execute("UPDATE TCT_DotThi_Phong SET ID_cb_ho_tro = '" & rowToInsert("ID_cb") & "' WHERE ID_dot_thi_phong = " & dv2(i)("ID_dot_thi_phong"))
                                    End If
                                Next


                            End If
                            ' The exam secretary is assigned to ticked rows and the target row. It
                            ' is also copied to any other room on the same exam date whose
                            ' secretary is still empty.
                            If rowToInsert.Table.Columns.Contains("ID_cb") And hi.Column.FieldName.ToString = "Giao_vien_thu_ky_thi" Then
                                ' If the target row has no date, ngaythi keeps its default value.
                                ' The "<> Nothing" test below then turns off the same-date fill.
                                Dim ngaythi As Date
                                If Not String.IsNullOrEmpty(grvDanhSachPhong.GetRowCellValue(rowIndex, "Ngay_thi").ToString) Then
                                    ngaythi = grvDanhSachPhong.GetRowCellValue(rowIndex, "Ngay_thi")
                                End If
                                Dim dv2 As DataView = grvDanhSachPhong.DataSource
                                For i As Integer = 0 To dv2.Count - 1
                                    If dv2(i)("Chon").ToString Or dv2(i)("ID_dot_thi_phong").ToString = id_dot_thi_phong Then
                                        dv2(i)("ID_cb_thu_ky_thi") = rowToInsert("ID_cb")
                                        dv2(i)("Giao_vien_thu_ky_thi") = rowToInsert("Ho_ten")
                                        Connect.Execute("UPDATE TCT_DotThi_Phong SET ID_cb_thu_ky_thi = '" & rowToInsert("ID_cb") & "' WHERE ID_dot_thi_phong = " & dv2(i)("ID_dot_thi_phong"))
                                    End If
                                    ' Rows set by the first If in this iteration already hold an
                                    ' ID_cb_thu_ky_thi, so the empty-value test keeps them from
                                    ' being written twice.
                                    If ngaythi <> Nothing And IsDate(dv2(i)("Ngay_thi").ToString) And String.IsNullOrEmpty(dv2(i)("ID_cb_thu_ky_thi").ToString) Then
                                        ' The row's date text is converted back to Date for this
                                        ' comparison. Rooms on the same day as the target then
                                        ' share its secretary.
                                        If ngaythi = dv2(i)("Ngay_thi").ToString Then
                                            dv2(i)("ID_cb_thu_ky_thi") = rowToInsert("ID_cb")
                                            dv2(i)("Giao_vien_thu_ky_thi") = rowToInsert("Ho_ten")
                                            Connect.Execute("UPDATE TCT_DotThi_Phong SET ID_cb_thu_ky_thi = '" & rowToInsert("ID_cb") & "' WHERE ID_dot_thi_phong = " & dv2(i)("ID_dot_thi_phong"))
                                        End If
                                    End If
                                Next
                            End If
                            ' The exam supervisor follows the secretary's rules: ticked and target
                            ' rows, plus same-date rooms with no supervisor yet.
                            If rowToInsert.Table.Columns.Contains("ID_cb") And hi.Column.FieldName.ToString = "Giao_vien_giam_sat_thi" Then
                                Dim ngaythi As Date
                                If Not String.IsNullOrEmpty(grvDanhSachPhong.GetRowCellValue(rowIndex, "Ngay_thi").ToString) Then
                                    ngaythi = grvDanhSachPhong.GetRowCellValue(rowIndex, "Ngay_thi")
                                End If
                                Dim dv2 As DataView = grvDanhSachPhong.DataSource
                                For i As Integer = 0 To dv2.Count - 1
                                    If dv2(i)("Chon").ToString Or dv2(i)("ID_dot_thi_phong").ToString = id_dot_thi_phong Then
                                        dv2(i)("ID_cb_giam_sat_thi") = rowToInsert("ID_cb")
                                        dv2(i)("Giao_vien_giam_sat_thi") = rowToInsert("Ho_ten")
                                        Connect.Execute("UPDATE TCT_DotThi_Phong SET ID_cb_giam_sat_thi = '" & rowToInsert("ID_cb") & "' WHERE ID_dot_thi_phong = " & dv2(i)("ID_dot_thi_phong"))
                                    End If
                                    If ngaythi <> Nothing And IsDate(dv2(i)("Ngay_thi").ToString) And String.IsNullOrEmpty(dv2(i)("ID_cb_giam_sat_thi").ToString) Then
                                        If ngaythi = dv2(i)("Ngay_thi").ToString Then
                                            dv2(i)("ID_cb_giam_sat_thi") = rowToInsert("ID_cb")
                                            dv2(i)("Giao_vien_giam_sat_thi") = rowToInsert("Ho_ten")
                                            Connect.Execute("UPDATE TCT_DotThi_Phong SET ID_cb_giam_sat_thi = '" & rowToInsert("ID_cb") & "' WHERE ID_dot_thi_phong = " & dv2(i)("ID_dot_thi_phong"))
                                        End If
                                    End If
                                Next

                            End If
                            ' A dragged room row, recognised by its ID_phong column, dropped on
                            ' So_phong reassigns the physical room. The room is checked with
                            ' CheckTrungPhong over the target row's date and time span.
                            If rowToInsert.Table.Columns.Contains("ID_phong") And hi.Column.FieldName.ToString = "So_phong" Then
                                If Not chkCheckTrung.Checked Or Not chkCheckTrungLichThi.Checked Then
                                    If IsDate(grvDanhSachPhong.GetRowCellValue(rowIndex, "Ngay_thi").ToString) Then
                                        Dim ngaythi As Date = grvDanhSachPhong.GetRowCellValue(rowIndex, "Ngay_thi")
                                        If IsNumeric(grvDanhSachPhong.GetRowCellValue(rowIndex, "Gio_bat_dau_code").ToString) And IsNumeric(grvDanhSachPhong.GetRowCellValue(rowIndex, "Gio_ket_thuc_code").ToString) Then
                                            Dim tgbd As Integer = grvDanhSachPhong.GetRowCellValue(rowIndex, "Gio_bat_dau_code")
                                            Dim tgkt As Integer = grvDanhSachPhong.GetRowCellValue(rowIndex, "Gio_ket_thuc_code")
                                            If CheckTrungPhong(rowToInsert("ID_phong"), ngaythi, tgbd, tgkt, id_dot_thi_phong) = True Then
                                                Thongbao("Phòng này bị trùng lịch", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                                                Exit Sub
                                            End If
                                        End If
                                    End If
                                End If
                                ' The new room is written to every ticked row as well as the
                                ' target. All of those rooms therefore end up in the same physical
                                ' room.
                                Dim dv2 As DataView = grvDanhSachPhong.DataSource
                                For i As Integer = 0 To dv2.Count - 1
                                    If dv2(i)("Chon").ToString Or dv2(i)("ID_dot_thi_phong").ToString = id_dot_thi_phong Then
                                        dv2(i)("ID_phong") = rowToInsert("ID_phong")
                                        dv2(i)("So_phong") = rowToInsert("So_phong")
                                        Connect.Execute("UPDATE TCT_DotThi_Phong SET ID_phong = '" & rowToInsert("ID_phong") & "' WHERE ID_dot_thi_phong = " & dv2(i)("ID_dot_thi_phong"))
                                    End If
                                Next
                                SetViewLich()
                            End If
                        End If

                    Case "grcDanhSach"
#Region "Kéo thả từ ngày/ca thi qua ô Ngày/Ca trong chi tiết điểm danh"
                        ' A dragged room row dropped on a cell of the schedule grid. The cell's
                        ' row gives the start period and the cell's column gives the date.
                        If rowToInsert IsNot Nothing AndAlso dataTable IsNot Nothing AndAlso rowToInsert.Table IsNot dataTable Then
                            Dim pnt As Point = grid.PointToClient(New Point(e.X, e.Y))
                            Dim hi As GridHitInfo = grvDanhSach.CalcHitInfo(pnt)
                            Dim rowIndex As Integer = hi.RowHandle

                            'Lay du lieu truyen vao
                            Dim tietbd As Integer = grvDanhSach.GetRowCellValue(rowIndex, "Tiet")
                            ' So_tiet comes from the dragged room and sets how many consecutive
                            ' grid rows the exam spans, starting at the drop row.
                            Dim sotiet As Integer = rowToInsert("So_tiet")

                            Dim giovaocatj As String = grvDanhSach.GetRowCellValue(rowIndex, "Gio_bat_dau")
                            Dim tgbd As Integer = grvDanhSach.GetRowCellValue(rowIndex, "Gio_bat_dau_code")
                            ' The exam must end within the grid. With 10 rows, dropping on row 8
                            ' with So_tiet 3 needs row 10, which does not exist, so the drop is
                            ' rejected. So_tiet 2 ends on row 9 and is accepted.
                            If rowIndex + sotiet - 1 >= grvDanhSach.DataRowCount Then
                                MessageBox.Show("Số tiết thi vượt quá khung giờ thi", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                Exit Sub
                            End If
                            ' The end code comes from the last row the exam covers, not from the
                            ' drop row. The span therefore runs from the start of the first period
                            ' to the end of the last one.
                            Dim tgkt As Integer = grvDanhSach.GetRowCellValue(rowIndex + sotiet - 1, "Gio_ket_thuc_code")
                            ' The date is the second piece of the column's FieldName split on "_",
                            ' so schedule columns must be named as a prefix, an underscore, then a
                            ' date.
                            Dim ngaythi As Date = hi.Column.FieldName.ToString.Split("_")(1)
                            ' Here the room comes from the dragged row, unlike the room-list
                            ' branch, which takes it from the row under the cursor.
                            Dim id_dot_thi_phong As Integer = rowToInsert("ID_dot_thi_phong")

                            'check khóa
                            Dim thongtinKeHoachThiKhoa As String = CheckPhongThiKhoa(id_dot_thi_phong, mDanhSachKeHoachThiKhoa)
                            If Not String.IsNullOrEmpty(thongtinKeHoachThiKhoa) AndAlso Not isUpdatingCellValue Then
                                MessageBox.Show(thongtinKeHoachThiKhoa, "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                Exit Sub
                            End If

                            ' Staff and room clash checks run only for IDs that are numeric. An
                            ' unassigned invigilator or room skips its own check.
                            If Not chkCheckTrung.Checked Or Not chkCheckTrungLichThi.Checked Then
                                'Kiểm tra trùng giáo viên 1
                                If IsNumeric(rowToInsert("ID_cb_coi_thi1").ToString) Then
                                    If CheckTrungGiaoVien1(rowToInsert("ID_cb_coi_thi1"), ngaythi, tgbd, tgkt, id_dot_thi_phong) = True Then
                                        MessageBox.Show("Giáo viên 1 đã trùng lịch", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                        Exit Sub
                                    End If
                                End If
                                'Kiểm tra trùng giáo viên 2
                                If IsNumeric(rowToInsert("ID_cb_coi_thi2").ToString) Then
                                    If CheckTrungGiaoVien2(rowToInsert("ID_cb_coi_thi2"), ngaythi, tgbd, tgkt, id_dot_thi_phong) = True Then
                                        MessageBox.Show("Giáo viên 2 đã trùng lịch", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                        Exit Sub
                                    End If
                                End If
                                If IsNumeric(rowToInsert("ID_phong").ToString) Then
                                    If CheckTrungPhong(rowToInsert("ID_phong"), ngaythi, tgbd, tgkt, id_dot_thi_phong) = True Then
                                        MessageBox.Show("Phòng học đã trùng lịch", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                        Exit Sub
                                    End If
                                End If
                                ' Student clash checks need a positive Si_so_da_chia, which
                                ' suggests students have been placed in the room. At zero or
                                ' below, the exam is scheduled without them.
                                If IsNumeric(rowToInsert("Si_so_da_chia").ToString) Then
                                    If CDbl(rowToInsert("Si_so_da_chia").ToString) > 0 Then
                                        ' Thu is compared with PLAN_SukiensTinChi_TC.Thu in the
                                        ' timetable query below.
                                        Dim Thu As Integer = ConvertDateToInteger(ngaythi)
                                        Dim listPhong As String = ""
                                        Dim thongtin_trung As String = ""

                                        ' Per-room mode checks only the dragged room. Otherwise
                                        ' every room sharing its ID_dot_thi, ID_mons,
                                        ' ID_thanh_phan_thi and Group is checked together, so
                                        ' rooms 11, 12 and 13 give "11,12,13" after the trailing
                                        ' comma is dropped.
                                        If chkChoPhepXepLichTheoTungPhong.Checked Then
                                            listPhong = rowToInsert("ID_dot_thi_phong")
                                        Else
                                            For i As Integer = 0 To grvDanhSachPhong.DataRowCount - 1
                                                If grvDanhSachPhong.GetRowCellValue(i, "ID_dot_thi") = rowToInsert("ID_dot_thi") And grvDanhSachPhong.GetRowCellValue(i, "ID_mons") = rowToInsert("ID_mons") And grvDanhSachPhong.GetRowCellValue(i, "ID_thanh_phan_thi") = rowToInsert("ID_thanh_phan_thi") And grvDanhSachPhong.GetRowCellValue(i, "Group") = rowToInsert("Group") Then
                                                    listPhong = listPhong & grvDanhSachPhong.GetRowCellValue(i, "ID_dot_thi_phong") & ","
                                                End If
                                            Next
                                            If listPhong.Length > 0 Then
                                                listPhong = listPhong.Substring(0, listPhong.Length - 1)
                                            End If
                                        End If

                                        If chkCheckTrungLichThi.Checked = False Then
                                            ' This finds students of these rooms who sit another
                                            ' room on the same date with overlapping times. The
                                            ' overlap test is other start <= new end and other end
                                            ' >= new start. For a new span 3 to 5, another exam
                                            ' from 5 to 6 counts as a clash because touching ends
                                            ' overlap.
                                            Dim dt As DataTable = Connect.SelectTable(" SELECT d.Ten_mon, a.Ten_phong, a.Ngay_thi, tg.Gio_bat_dau, l.Ten_lop, c.Ma_sv, c.Ho_ten " &
                                                                                      " FROM TCT_DotThi_Phong a JOIN " & vbNewLine &
                                                                                      "TCT_DotThi_ThiSinh b ON b.ID_dot_thi_phong = a.ID_dot_thi_phong LEFT JOIN " & vbNewLine &
                                                                                      "dmGioThi tg ON tg.Tiet = a.Tu_tiet LEFT JOIN " & vbNewLine &
                                                                                      "dmGioThi dg ON dg.Tiet = (a.Tu_tiet + a.So_tiet -1) And a.Tu_tiet > -1 JOIN " & vbNewLine &
                                                                                      "STU_HoSoSinhVien c ON c.ID_sv = b.ID_sv JOIN " & vbNewLine &
                                                                                      "STU_DanhSach ds ON c.ID_sv = ds.ID_sv JOIN " & vbNewLine &
                                                                                      "STU_Lop l ON l.ID_lop = ds.ID_lop JOIN " & vbNewLine &
                                                                                      "dmMonHoc d ON a.ID_mons = d.ID_mon " & vbNewLine &
                                                                                      "WHERE a.ID_dot_thi_phong NOT IN (" & listPhong & ") AND " & vbNewLine &
                                                                                      "b.ID_sv IN (SELECT ID_sv FROM TCT_DotThi_ThiSinh WHERE ID_dot_thi_phong IN (" & listPhong & ")) AND " & vbNewLine &
                                                                                      "CONVERT(DATE,a.Ngay_thi) = '" & ConvertDateToStringSql(ngaythi) & "' AND " & vbNewLine &
                                                                                      "CONVERT(INT,tg.Gio_bat_dau_code) <= " & tgkt & " AND " & vbNewLine &
                                                                                      "CONVERT(INT,dg.Gio_ket_thuc_code) >= " & tgbd & " ORDER BY d.Ten_mon, a.Ten_phong, a.Ngay_thi, tg.Gio_bat_dau, l.Ten_lop, c.Ma_sv, c.Ho_ten", False, CacheConnect.CacheExpiryTime.FiveMinutes)

                                            ' Any clash stops the drop. Yes exports the clashing
                                            ' students first, and both answers then exit without
                                            ' scheduling.
                                            If dt.Rows.Count > 0 Then
                                                If MessageBox.Show("Có sinh viên trùng với lịch thi môn " & GetTableList(dt, "Ten_mon") & ". Nhấn Yes để xuất chi tiết, nhấn No để thoát.", "Thông báo", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = DialogResult.Yes Then
                                                    ExportDataTableToExcel(dt)
                                                End If
                                                Exit Sub
                                            End If
                                        End If

                                        If chkCheckTrung.Checked = False Then
                                            ' This checks the same students against their class
                                            ' timetable on that weekday, where the session's date
                                            ' range covers the exam date and the times overlap by
                                            ' the same rule. Thu + 2 and Tiet + 1 only shift the
                                            ' values shown in the export.
                                            Dim dt As DataTable = Connect.SelectTable("SELECT mh.Ten_mon, b.Ten_lop_hp, (d.Thu +2) AS Thu, (d.Tiet +1) AS Tiet, d.Tu_tuan, d.Den_tuan, l.Ten_lop, e.Ma_sv, e.Ho_ten" & vbNewLine &
                                                                                      "FROM STU_DanhSachLopTinChi a JOIN " & vbNewLine &
                                                                                      "PLAN_LopTinChi_TC b ON b.ID_lop_tc = a.ID_lop_tc JOIN " & vbNewLine &
                                                                                      "PLAN_MonTinChi_TC c ON c.ID_mon_tc = b.ID_mon_tc JOIN " & vbNewLine &
                                                                                      "PLAN_SukiensTinChi_TC d ON d.ID_lop_tc = b.ID_lop_tc LEFT JOIN " & vbNewLine &
                                                                                      "dmGioHoc tg ON tg.Tiet = d.Tiet LEFT JOIN " & vbNewLine &
                                                                                      "dmGioHoc dg ON dg.Tiet = (d.Tiet + d.So_tiet -1) AND d.Tiet > -1 JOIN " & vbNewLine &
                                                                                      "STU_HoSoSinhVien e ON e.ID_sv = a.ID_sv JOIN" & vbNewLine &
                                                                                      "STU_DanhSach ds ON e.ID_sv = ds.ID_sv JOIN " & vbNewLine &
                                                                                      "STU_Lop l ON l.ID_lop = ds.ID_lop JOIN " & vbNewLine &
                                                                                      "dmMonHoc mh ON mh.ID_mon = c.ID_mon " & vbNewLine &
                                                                                      "WHERE a.ID_sv IN (SELECT ID_sv FROM TCT_DotThi_ThiSinh WHERE ID_dot_thi_phong IN (" & listPhong & ")) AND d.Thu = " & Thu & " AND d.Tu_ngay <= '" & ConvertDateToStringSql(ngaythi) & "' AND d.Den_ngay >= '" & ConvertDateToStringSql(ngaythi) & "' AND CONVERT(INT,tg.Gio_bat_dau_code) <= " & tgkt & " AND CONVERT(INT,dg.Gio_ket_thuc_code) >= " & tgbd & vbNewLine &
                                                                                      "ORDER BY mh.Ten_mon, b.Ten_lop_hp", False, CacheConnect.CacheExpiryTime.FiveMinutes)

                                            If dt.Rows.Count > 0 Then
                                                If MessageBox.Show("Có sinh viên trùng với lịch học môn " & GetTableList(dt, "Ten_mon") & ". Nhấn Yes để xuất chi tiết, nhấn No để thoát.", "Thông báo", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = DialogResult.Yes Then
                                                    ExportDataTableToExcel(dt)
                                                End If
                                                Exit Sub
                                            End If
                                        End If
                                    End If
                                End If
                            End If

                            ' The dragged row in its own table takes the new date and the
                            ' displayed start period.
                            rowToInsert("Ngay_thi") = ngaythi
                            rowToInsert("Tu_tiet") = tietbd
                            If chkChoPhepXepLichTheoTungPhong.Checked Then
                                ' The database stores Tu_tiet one lower than the grid shows, so a
                                ' drop on period 3 saves 2. The print query elsewhere adds 1 back.
                                Connect.Execute("UPDATE TCT_DotThi_Phong SET Ngay_thi = '" & ConvertDateToStringSql(ngaythi) & "', Tu_tiet = " & tietbd - 1 & " WHERE ID_dot_thi_phong = " & rowToInsert("ID_dot_thi_phong"))
                                ' In per-room mode the grid row changed is grvDanhSachPhong's
                                ' focused row, not a row found by ID_dot_thi_phong.
                                grvDanhSachPhong.SetRowCellValue(grvDanhSachPhong.FocusedRowHandle, "Ngay_thi", ngaythi)
                                grvDanhSachPhong.SetRowCellValue(grvDanhSachPhong.FocusedRowHandle, "Tu_tiet", tietbd)
                                grvDanhSachPhong.SetRowCellValue(grvDanhSachPhong.FocusedRowHandle, "Gio_bat_dau_code", tgbd)
                                grvDanhSachPhong.SetRowCellValue(grvDanhSachPhong.FocusedRowHandle, "Gio_ket_thuc_code", tgkt)
                                grvDanhSachPhong.SetRowCellValue(grvDanhSachPhong.FocusedRowHandle, "Gio_bat_dau", giovaocatj)
                            Else
                                ' Group mode updates every room of the group in one statement. The
                                ' loop below then mirrors the same values into the matching grid
                                ' rows, using the same four keys as the clash list.
                                Connect.Execute("UPDATE TCT_DotThi_Phong SET Ngay_thi = '" & ConvertDateToStringSql(ngaythi) & "', Tu_tiet = " & tietbd - 1 & " WHERE ID_dot_thi = " & rowToInsert("ID_dot_thi") & " AND ID_mons = '" & rowToInsert("ID_mons") & "' AND ID_thanh_phan_thi = " & rowToInsert("ID_thanh_phan_thi") & " AND [Group] = " & rowToInsert("Group"))
                                For i As Integer = 0 To grvDanhSachPhong.DataRowCount - 1
                                    If grvDanhSachPhong.GetRowCellValue(i, "ID_dot_thi") = rowToInsert("ID_dot_thi") And grvDanhSachPhong.GetRowCellValue(i, "ID_mons") = rowToInsert("ID_mons") And grvDanhSachPhong.GetRowCellValue(i, "ID_thanh_phan_thi") = rowToInsert("ID_thanh_phan_thi") And grvDanhSachPhong.GetRowCellValue(i, "Group") = rowToInsert("Group") Then
                                        grvDanhSachPhong.SetRowCellValue(i, "Tu_tiet", tietbd)
                                        grvDanhSachPhong.SetRowCellValue(i, "Ngay_thi", ngaythi)
                                        grvDanhSachPhong.SetRowCellValue(i, "Gio_bat_dau_code", tgbd)
                                        grvDanhSachPhong.SetRowCellValue(i, "Gio_ket_thuc_code", tgkt)
                                        grvDanhSachPhong.SetRowCellValue(i, "Gio_bat_dau", giovaocatj)
                                    End If
                                Next
                            End If
                            ' Refreshes the schedule view once the date and period are stored, in
                            ' either mode.
                            SetViewLich()
                        End If

#End Region
                End Select
            End If
        Catch ex As Exception
            ' Any failure, including conversion errors from cell values, is shown to the user and
            ' not rethrown. Database updates already run stay in effect.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            ' Runs on every exit path, including each early Exit Sub above, so the wait form never
            ' stays open.
            DevExpress.XtraSplashScreen.SplashScreenManager.CloseForm(False)
        End Try
    End Sub

End Class
