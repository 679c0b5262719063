' Imports data from a spreadsheet into the class schedule events table. The same file also opens
' check and copy dialogs, switches panels, loads room and lecturer schedules, and steps back and
' forth through recorded edits to events. On import, frmImport supplies a table, which passes a
' column check and an options dialog, then each row is mapped and run as one SQL batch. The table
' is exported at the end with a result column added. Undo and Redo share two stacks,
' mListSuKienThayDoi and mListSuKienReThayDoi. Each pops a snapshot, pushes a copy of the current
' event onto the other stack, saves the snapshot, and mirrors it into the grid and mListSuKien.
Imports ESS.DBManager
Imports ESS.SQL
Imports ESS.Utils
Imports ESS.Bussines
Imports System.Math
Imports ESS.Objects
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports API
Imports API.GoogleAPI
Imports ESSConnect
Imports DevExpress.Utils

Partial Public Class lorlaVia_XepThoiKhoaBieuThuCong
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Imports schedule rows from a spreadsheet and writes a status text per row, so one bad row
    ''' does not stop the rest.
    ''' </summary>
    Private Sub btnCapNhatLichTuExcel_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnCapNhatLichTuExcel.ItemClick
        Try
            ' Stops only when the user has neither the add right nor the edit right, so either one
            ' is enough to import.
            If Not mQuyen.Them And Not mQuyen.Sua Then
                mdlMsg.Thongbao("Bạn chưa được phân quyền chức năng này", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            Dim frm As frmImport = New frmImport
            frm.ShowDialog()
            Dim dt As DataTable
            ' The import dialog's Tag is read as a Boolean; when it is false, nothing further
            ' happens.
            If (frm.Tag) Then
                dt = frm.dt
                ' These are the nine columns the row mapping below reads. The first one missing
                ' stops the import and names that column.
                Dim arrCols() As String = "ID,ID_lop_tc,Ma_cb,So_phong,Thu,Tiet,So_tiet,Tu_tuan,Den_tuan".Split(",")
                For i As Integer = 0 To arrCols.Length - 1
                    If Not dt.Columns.Contains(arrCols(i)) Then
                        mdlMsg.Thongbao("Dữ liệu không hợp lệ, thiếu cột: " & arrCols(i), MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                        Exit Sub
                    End If
                Next
                Dim frmOptions As New lorlaVia_LuaChonPhuongAnUpdateLich
                frmOptions.StartPosition = FormStartPosition.CenterScreen
                frmOptions.ShowDialog()

                ' Only Tag = 1 from the options dialog goes on to touch the database; any other
                ' value ends the handler with no change.
                If frmOptions.Tag = 1 Then
                    SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True)
                    SplashScreenManager.Default.SetWaitFormDescription("Đang khởi tạo dữ liệu...")

                    ' Trang_thai receives each row's result text and is part of the exported
                    ' table.
                    If dt.Columns.Contains("Trang_thai") = False Then
                        dt.Columns.Add("Trang_thai")
                    End If

                    ' Holds each ID_lop_tc once, so the delete step clears a class a single time
                    ' even when many rows belong to it.
                    Dim dtLopTinChi = dt.DefaultView.ToTable(True, "ID_lop_tc")
                    ' Lecturer and room tables are loaded once, with trimmed codes, so every row
                    ' below is matched in memory instead of by a query per row.
                    Dim dtGiaoVien = Connect.SelectTable("SELECT ID_cb, LTRIM(RTRIM(Ma_cb)) AS Ma_cb FROM PLAN_GiaoVien", False, 300)
                    Dim dtPhong = Connect.SelectTable("SELECT ID_phong, LTRIM(RTRIM(So_phong)) AS So_phong FROM dmPhongHoc", False, 300)

                    ' With delete-and-reload, every event of each class in the file is deleted
                    ' first. IF EXISTS then fails for those IDs, and their rows go to the INSERT
                    ' branch.
                    If frmOptions.rdXoaDiUplaiHet.Checked Then
                        For i As Integer = 0 To dtLopTinChi.Rows.Count - 1
                            SplashScreenManager.Default.SetWaitFormDescription("Xóa: " & (i + 1) & " / " & dtLopTinChi.Rows.Count & " lớp")
                            Connect.Execute("DELETE PLAN_SukiensTinChi_TC WHERE ID_lop_tc = " & CInt(dtLopTinChi.Rows(i)("ID_lop_tc")))
                        Next
                    End If

                    For i As Integer = 0 To dt.Rows.Count - 1
                        SplashScreenManager.Default.SetWaitFormDescription("Đang nạp sự kiện: " & (i + 1) & " / " & dt.Rows.Count)
                        Dim dr As DataRow = dt.Rows(i)
                        Try
                            ' Defaults are 0 for lecturer, room, period count and weeks, and -1
                            ' for day and start period. A blank or unmatched cell is stored as
                            ' these values rather than failing the row.
                            Dim mSukien As New Su_kienModel
                            mSukien.ID = dr("ID")
                            mSukien.ID_lop_tc = dr("ID_lop_tc")
                            mSukien.ID_cb = 0
                            mSukien.ID_phong = 0
                            mSukien.Thu = -1
                            mSukien.Tiet = -1
                            mSukien.So_tiet = 0
                            mSukien.Tu_tuan = 0
                            mSukien.Den_tuan = 0

                            If dr("Ma_cb").ToString <> "" Then
                                ' Both sides are compared as strings, so a numeric-looking code
                                ' matches as text. The first match wins, and no match leaves ID_cb
                                ' at 0.
                                Dim arrs() = dtGiaoVien.Select("Convert(Ma_cb, 'System.String') = '" & dr("Ma_cb") & "'")
                                If arrs.Count > 0 Then
                                    mSukien.ID_cb = arrs(0)("ID_cb")
                                End If
                            End If

                            If dr("So_phong").ToString <> "" Then
                                Dim arrs = dtPhong.Select("Convert(So_phong, 'System.String') = '" & dr("So_phong") & "'")
                                If arrs.Count > 0 Then
                                    mSukien.ID_phong = arrs(0)("ID_phong")
                                End If
                            End If

                            ' Maps the day: "CN" becomes 6, and a number n becomes n - 2, so "2"
                            ' gives 0 and "7" gives 5. Any other text keeps -1.
                            If String.IsNullOrEmpty(dr("Thu").ToString) = False Then
                                If dr("Thu").ToString.ToUpper = "CN" Then mSukien.Thu = 6
                                If IsNumeric(dr("Thu").ToString) Then mSukien.Thu = CInt(dr("Thu").ToString) - 2
                            End If
                            ' Tiet holds a range such as "3-5". Only its start is kept, zero-based
                            ' ("3-5" gives 2), because the length comes from So_tiet. A
                            ' non-numeric start throws, and the row is marked as an error.
                            If String.IsNullOrEmpty(dr("Tiet").ToString) = False Then
                                Dim arrs = dr("Tiet").ToString.Split("-")
                                If arrs.Length > 0 Then
                                    mSukien.Tiet = CInt(arrs(0).ToString) - 1
                                End If
                            End If

                            ' Non-numeric cells keep the default 0; a numeric string is converted
                            ' to the field's type on assignment.
                            If IsNumeric(dr("So_tiet").ToString) Then
                                mSukien.So_tiet = dr("So_tiet").ToString
                            End If
                            If IsNumeric(dr("Tu_tuan").ToString) Then
                                mSukien.Tu_tuan = dr("Tu_tuan").ToString
                            End If
                            If IsNumeric(dr("Den_tuan").ToString) Then
                                mSukien.Den_tuan = dr("Den_tuan").ToString
                            End If
                            ' One batch per row. When the ID is already in the table, that event's
                            ' lecturer, room, day, period and weeks are overwritten.
                            Dim cmd As String = " IF EXISTS(SELECT ID FROM PLAN_SukiensTinChi_TC WHERE ID = " & mSukien.ID & " )  BEGIN      UPDATE PLAN_SukiensTinChi_TC SET ID_cb = '" & mSukien.ID_cb & "' , ID_phong = " & mSukien.ID_phong & " , Tiet = " & mSukien.Tiet & " ,So_tiet = " & mSukien.So_tiet & "  ,Thu = " & mSukien.Thu & "  ,Tu_tuan = " & mSukien.Tu_tuan & " ,Den_tuan = " & mSukien.Den_tuan & "  WHERE ID = " & mSukien.ID & " END "
                            ' The ELSE branch is added only for the two options named here. Under
                            ' any other option, a row whose ID is not in the table runs no
                            ' statement, yet it is still marked as a success. The insert does not
                            ' list ID, so the file's ID is not kept. It fixes Da_xep_lich at 1,
                            ' Loai_tiet at 0 and Ca_hoc at -1.
                            If frmOptions.rdUpdateDaCoChuCoThiInsert.Checked Or frmOptions.rdXoaDiUplaiHet.Checked Then
                                cmd &= " ELSE  BEGIN      SET IDENTITY_INSERT PLAN_SukiensTinChi_TC OFF      INSERT INTO PLAN_SukiensTinChi_TC      (ID_lop_tc,Thu,Tiet,ID_phong,So_tiet,Da_xep_lich,ID_cb,Loai_tiet,Tu_tuan,Den_tuan,Ca_hoc)      VALUES      (" & mSukien.ID_lop_tc & " ," & mSukien.Thu & " ," & mSukien.Tiet & " ," & mSukien.ID_phong & "," & mSukien.So_tiet & " ,1,'" & mSukien.ID_cb & "',0," & mSukien.Tu_tuan & " ," & mSukien.Den_tuan & " ,-1)      SET IDENTITY_INSERT PLAN_SukiensTinChi_TC ON  END"
                            End If
                            Connect.Execute(cmd)
                            dr("Trang_thai") = "Thành công"
                        Catch ex As Exception
                            dr("Trang_thai") = "Lỗi: " & ex.Message
                        End Try
                    Next
                    MessageBox.Show("Hoàn thành!")
                    ' The export includes Trang_thai, so the user can see which rows failed and
                    ' why.
                    ExportDataTableToExcel(dt)
                End If
            End If
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            ' Runs on every exit, including the early Exit Sub paths taken before the wait form
            ' was shown.
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    Private Sub btnKiemTraLopChuaXepLich_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnKiemTraLopChuaXepLich.ItemClick
        Try
            ' Each check dialog gets the form's loaded event and class lists plus the current term
            ' values. Errors from these dialogs are swallowed.
            Dim frm = New lorlaVia_ThongKeLopChuaCoLich(mListSuKien, mListLopTinChi, mHoc_ky, mNam_hoc, Ky_dang_ky)
            frm.StartPosition = FormStartPosition.CenterScreen
            frm.ShowDialog()
        Catch ex As Exception

        End Try

    End Sub

    Private Sub btnKiemTraGiaoVienDayKhacCoSo_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnKiemTraGiaoVienDayKhacCoSo.ItemClick
        Try
            Dim frm = New lorlaVia_ThongKeGiaoVienDayNhieuCoSo(mListSuKien, mListLopTinChi, mHoc_ky, mNam_hoc)
            frm.StartPosition = FormStartPosition.CenterScreen
            frm.ShowDialog()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnKiemTraLichTrungNgayNghiLe_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnKiemTraLichTrungNgayNghiLe.ItemClick
        Try
            Dim frm = New lorlaVia_ThongKeLichTrungNgayNghiLe(mListSuKien, mListLopTinChi, Ky_dang_ky, mHoc_ky, mNam_hoc)
            frm.StartPosition = FormStartPosition.CenterScreen
            frm.ShowDialog()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnSaoChepSuKienLopTinChi_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnSaoChepSuKienLopTinChi.ItemClick
        Try
            ' Takes the class of the focused event. With no focused row this throws, and the empty
            ' Catch means no dialog opens.
            Dim ID_lop_tc As Integer = grvSuKien.GetFocusedDataRow()("ID_lop_tc")
            Dim frm = New lorlaVia_SaoChepSuKienLopTinChi(Ky_dang_ky, ID_lop_tc)
            frm.StartPosition = FormStartPosition.CenterScreen
            frm.ShowDialog()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnLeft_Click(sender As Object, e As EventArgs) Handles btnLeft.Click
        ' Shows both panels and aligns the inner splitter with the main one. Column auto width
        ' stays off while the grid shares space, and btnRight turns it back on.
        SplitContainerControl_Main.PanelVisibility = DevExpress.XtraEditors.SplitPanelVisibility.Both
        SplitContainerControlGiaoVien_PhongHoc.SplitterPosition = SplitContainerControl_Main.SplitterPosition
        grvSuKien.OptionsView.ColumnAutoWidth = False
    End Sub

    Private Sub btnRight_Click(sender As Object, e As EventArgs) Handles btnRight.Click
        SplitContainerControl_Main.PanelVisibility = DevExpress.XtraEditors.SplitPanelVisibility.Panel1
        grvSuKien.OptionsView.ColumnAutoWidth = True
    End Sub

    ''' <summary>
    ''' Loads the room schedule for the current week. It filters by the focused event's room only
    ''' when that value is numeric and above 0; otherwise it passes 0.
    ''' </summary>
    Private Sub TabPanePhong_Click(sender As Object, e As EventArgs) Handles TabPanePhong.Click
        Try
            If IsNothing(grvSuKien.GetFocusedDataRow()) Then
                LoadLichPhongHoc(GetTuanThuByID_kh(mID_kh_tuan), 0)
            Else

                Dim ID_phong As Integer = IIf(IsNumeric(grvSuKien.GetFocusedDataRow()("ID_phong")), grvSuKien.GetFocusedDataRow()("ID_phong"), 0)
                If ID_phong > 0 Then
                    LoadLichPhongHoc(GetTuanThuByID_kh(mID_kh_tuan), ID_phong)
                Else
                    LoadLichPhongHoc(GetTuanThuByID_kh(mID_kh_tuan), 0)
                End If
            End If

        Catch ex As Exception

        End Try
    End Sub

    Private Sub TabPaneGiaoVien_Click(sender As Object, e As EventArgs) Handles TabPaneGiaoVien.Click
        Try
            If IsNothing(grvSuKien.GetFocusedDataRow()) Then
                LoadLichGiaoVien(GetTuanThuByID_kh(mID_kh_tuan), 0)
            Else

                ' ID_cb is handled as GUID text. Any non-GUID value, including "0" or a blank,
                ' loads with an empty lecturer key.
                Dim Ma_cb As String = grvSuKien.GetFocusedDataRow()("ID_cb").ToString()
                If IsGuid(Ma_cb) Then
                    LoadLichGiaoVien(GetTuanThuByID_kh(mID_kh_tuan), Ma_cb)
                Else
                    LoadLichGiaoVien(GetTuanThuByID_kh(mID_kh_tuan), "")
                End If
            End If

        Catch ex As Exception

        End Try
    End Sub

    Private Sub btn_Undo_Click(sender As Object, e As EventArgs) Handles btn_Undo.Click
        Undo()
    End Sub

    Private Sub btn_Redo_Click(sender As Object, e As EventArgs) Handles btn_Redo.Click
        Redo()
    End Sub

    ''' <summary>
    ''' Restores the most recent recorded state of one event, both in the database and on screen.
    ''' Redo does the same with the stacks swapped.
    ''' </summary>
    Private Sub Undo()
        Try
            ' An empty undo stack shows a message and leaves everything untouched.
            If mListSuKienThayDoi.Count = 0 Then
                MessageBox.Show("Không ghi nhận bản ghi thay đổi nào, không thể hoàn tác", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True)
            SplashScreenManager.Default.SetWaitFormDescription("Loading...")
            ' The last entry is the most recent change, so the stack is used last-in, first-out.
            Dim alp As Su_kienModel = mListSuKienThayDoi(mListSuKienThayDoi.Count - 1)
            Dim al As Su_kienModel = mListSuKien.Where(Function(m) m.ID = alp.ID).FirstOrDefault
            ' The event's current state is pushed to the redo stack before it is overwritten, so
            ' Redo can bring it back. A copy is stored because the live object is changed further
            ' down.
            mListSuKienReThayDoi.Add(al.Copy)
            ' Saves before the screen is updated. If this throws, the redo entry has already been
            ' pushed, while the snapshot stays on the undo stack.
            mbllThoiKhoaBieu.bllSuKienTinChi.Update(alp, mNam_hoc)
            Dim dvSuKien As DataView = grvSuKien.DataSource
            For i As Integer = 0 To dvSuKien.Count - 1
                If dvSuKien(i)("ID") = alp.ID Then
                    ' Thu and Tiet are cleared first, so a snapshot with no day or start period
                    ' shows blank cells.
                    dvSuKien(i)("Thu") = String.Empty
                    dvSuKien(i)("Tiet") = String.Empty
                    dvSuKien(i)("So_tiet") = alp.So_tiet
                    dvSuKien(i)("ID_cb") = alp.ID_cb
                    dvSuKien(i)("ID_phong") = alp.ID_phong
                    dvSuKien(i)("Ho_ten") = alp.Ho_ten
                    dvSuKien(i)("Ma_cb") = alp.Ma_cb
                    dvSuKien(i)("Tu_tuan") = alp.Tu_tuan
                    dvSuKien(i)("Den_tuan") = alp.Den_tuan
                    dvSuKien(i)("So_phong") = alp.So_phong

                    If alp.Tiet > -1 Then
                        ' Rebuilds the one-based display range: Tiet 2 with So_tiet 3 gives "3-5",
                        ' the inverse of the import mapping.
                        dvSuKien(i)("Tiet") = (alp.Tiet + 1) & "-" & (alp.Tiet + alp.So_tiet)
                    End If
                    If (alp.Thu > -1) Then
                        ' Day index 0 shows as 2. Index 6 gives 8, which the next check replaces
                        ' with "CN".
                        dvSuKien(i)("Thu") = (alp.Thu + 2)
                    End If
                    If (alp.Thu + 2) = 8 Then
                        dvSuKien(i)("Thu") = "CN"
                    End If

                    ' The same fields are written into the object in mListSuKien, so the check
                    ' dialogs, which read that list, see the restored state.
                    Dim a = mListSuKien.Where(Function(m) m.ID = alp.ID).FirstOrDefault
                    a.Thu = alp.Thu
                    a.Tiet = alp.Tiet
                    a.So_tiet = alp.So_tiet
                    a.ID_cb = alp.ID_cb
                    a.ID_phong = alp.ID_phong
                    a.Ho_ten = alp.Ho_ten
                    a.Ma_cb = alp.Ma_cb
                    a.Tu_tuan = alp.Tu_tuan
                    a.Den_tuan = alp.Den_tuan
                    a.So_phong = alp.So_phong
                    Exit For
                End If
            Next

            ' Removes the popped snapshot by reference, leaving the previous change at the top.
            mListSuKienThayDoi.Remove(alp)
            ' Refreshes the views that depend on the focused row, so they show the restored
            ' values.
            crdSuKien_FocusedRowChanged(Nothing, Nothing)

        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub
    ''' <summary>
    ''' Reapplies the last undone state. The order of steps matches Undo, with the roles of the two
    ''' stacks swapped.
    ''' </summary>
    Private Sub Redo()
        Try
            If mListSuKienReThayDoi.Count = 0 Then
                MessageBox.Show("Không ghi nhận bản ghi thay đổi nào, không thể hoàn tác", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True)
            SplashScreenManager.Default.SetWaitFormDescription("Loading...")
            Dim alp As Su_kienModel = mListSuKienReThayDoi(mListSuKienReThayDoi.Count - 1)
            Dim al As Su_kienModel = mListSuKien.Where(Function(m) m.ID = alp.ID).FirstOrDefault
            ' The current state goes back on the undo stack, so this redo can itself be undone.
            mListSuKienThayDoi.Add(al.Copy)
            mbllThoiKhoaBieu.bllSuKienTinChi.Update(alp, mNam_hoc)
            Dim dvSuKien As DataView = grvSuKien.DataSource
            For i As Integer = 0 To dvSuKien.Count - 1
                If dvSuKien(i)("ID") = alp.ID Then
                    dvSuKien(i)("Thu") = String.Empty
                    dvSuKien(i)("Tiet") = String.Empty
                    dvSuKien(i)("So_tiet") = alp.So_tiet
                    dvSuKien(i)("ID_cb") = alp.ID_cb
                    dvSuKien(i)("ID_phong") = alp.ID_phong
                    dvSuKien(i)("Ho_ten") = alp.Ho_ten
                    dvSuKien(i)("Ma_cb") = alp.Ma_cb
                    dvSuKien(i)("Tu_tuan") = alp.Tu_tuan
                    dvSuKien(i)("Den_tuan") = alp.Den_tuan
                    dvSuKien(i)("So_phong") = alp.So_phong

                    If alp.Tiet > -1 Then
                        dvSuKien(i)("Tiet") = (alp.Tiet + 1) & "-" & (alp.Tiet + alp.So_tiet)
                    End If
                    If (alp.Thu > -1) Then
                        dvSuKien(i)("Thu") = (alp.Thu + 2)
                    End If
                    If (alp.Thu + 2) = 8 Then
                        dvSuKien(i)("Thu") = "CN"
                    End If

                    Dim a = mListSuKien.Where(Function(m) m.ID = alp.ID).FirstOrDefault
                    a.Thu = alp.Thu
                    a.Tiet = alp.Tiet
                    a.So_tiet = alp.So_tiet
                    a.ID_cb = alp.ID_cb
                    a.ID_phong = alp.ID_phong
                    a.Ho_ten = alp.Ho_ten
                    a.Ma_cb = alp.Ma_cb
                    a.Tu_tuan = alp.Tu_tuan
                    a.Den_tuan = alp.Den_tuan
                    a.So_phong = alp.So_phong
                    Exit For
                End If
            Next

            mListSuKienReThayDoi.Remove(alp)
            crdSuKien_FocusedRowChanged(Nothing, Nothing)

        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    ''' <summary>
    ''' Pressing Delete clears the lookup and resets its filter field to 0. The handlers for
    ''' luID_khoa_mon and luID_co_so_tc only clear the editor.
    ''' </summary>
    Private Sub luID_co_so_KeyDown(sender As Object, e As KeyEventArgs) Handles luID_co_so.KeyDown
        If (e.KeyCode = Keys.Delete) Then
            mID_co_so = 0
            luID_co_so.EditValue = Nothing
        End If
    End Sub

    Private Sub luID_he_KeyDown(sender As Object, e As KeyEventArgs) Handles luID_he.KeyDown
        If (e.KeyCode = Keys.Delete) Then
            mID_he = 0
            luID_he.EditValue = Nothing
        End If
    End Sub

    Private Sub luID_khoa_KeyDown(sender As Object, e As KeyEventArgs) Handles luID_khoa.KeyDown
        If (e.KeyCode = Keys.Delete) Then
            mID_khoa = 0
            luID_khoa.EditValue = Nothing
        End If
    End Sub

    Private Sub luID_khoa_mon_KeyDown(sender As Object, e As KeyEventArgs) Handles luID_khoa_mon.KeyDown
        If (e.KeyCode = Keys.Delete) Then
            luID_khoa_mon.EditValue = Nothing
        End If
    End Sub

    Private Sub luID_chuyen_nganh_KeyDown(sender As Object, e As KeyEventArgs) Handles luID_chuyen_nganh.KeyDown
        If (e.KeyCode = Keys.Delete) Then
            mID_chuyen_nganh = 0
            luID_chuyen_nganh.EditValue = Nothing
        End If
    End Sub

    Private Sub luKhoa_hoc_KeyDown(sender As Object, e As KeyEventArgs) Handles luKhoa_hoc.KeyDown
        If (e.KeyCode = Keys.Delete) Then
            mKhoa_hoc = 0
            luKhoa_hoc.EditValue = Nothing
        End If
    End Sub

    Private Sub luID_co_so_tc_KeyDown(sender As Object, e As KeyEventArgs) Handles luID_co_so_tc.KeyDown
        If (e.KeyCode = Keys.Delete) Then
            luID_co_so_tc.EditValue = Nothing
        End If
    End Sub

End Class
