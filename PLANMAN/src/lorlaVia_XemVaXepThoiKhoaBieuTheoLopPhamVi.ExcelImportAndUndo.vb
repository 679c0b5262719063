' Imports a timetable of class events from Excel, opens checking, statistics and copy dialogs for
' the form's loaded data, switches the split and tab views, and gives single-step undo and redo of
' event edits. On import, the sheet goes through a column check and an option dialog. It may then
' be deleted by class, and each row is turned into a Su_kienModel, written as an SQL
' update-or-insert, and stamped with a status before export. Undo and Redo share
' mListSuKienThayDoi and mListSuKienReThayDoi as two stacks: each pops the last entry, pushes a
' copy of the current state onto the other stack, then writes the database, the grid's DataView
' and the in-memory mListSuKien in that order.
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports DevExpress.Data
Imports DevExpress.Utils
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraSplashScreen
Imports ESS.Bussines
Imports ESS.Objects
Imports ESSConnect

Partial Public Class lorlaVia_XemVaXepThoiKhoaBieuTheoLopPhamVi
    Inherits System.Windows.Forms.Form

#Region "Nhóm chức năng Cập Nhật Lịch Từ Excel"
    Private Sub btnCapNhatLichTuExcel_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnCapNhatLichTuExcel.ItemClick
        Try
            ' The import is refused only when the user lacks both add and edit rights; either
            ' right alone is enough.
            If Not mQuyen.Them And Not mQuyen.Sua Then
                Thongbao("Bạn chưa được phân quyền chức năng này", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            Dim f As New frmImport()
            f.ShowDialog()
            ' Continues only when the import dialog has marked success through its Tag.
            If CBool(f.Tag) Then
                Dim dt = f.dt
                ' Every one of these columns must exist; the first missing one aborts before any
                ' database work, while extra columns are ignored.
                Dim list_Editor_Cap_Nhat As String() = "ID,ID_lop_tc,Ma_cb,So_phong,Thu,Tiet,So_tiet,Tu_tuan,Den_tuan".Split(","c)
                Dim l As Integer = list_Editor_Cap_Nhat.Length - 1
                For j = 0 To l
                    If Not dt.Columns.Contains(list_Editor_Cap_Nhat(j)) Then
                        Thongbao("Dữ liệu không hợp lệ, thiếu cột: " & list_Editor_Cap_Nhat(j), MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                        Exit Sub
                    End If
                Next
                ' The option dialog's Tag equal to 1 confirms the run. Its radio buttons choose
                ' the mode: delete-and-reload, update-or-insert, or, when neither is checked,
                ' update existing rows only.
                Dim frm As New lorlaVia_LuaChonPhuongAnUpdateLich()
                frm.StartPosition = FormStartPosition.CenterScreen
                frm.ShowDialog()
                If frm.Tag = 1 Then
                    'thực hiện vòng lặp theo dữ liệu
                    SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
                    SplashScreenManager.Default.SetWaitFormDescription("Đang khởi tạo dữ liệu...")
                    'thêm cột trạng thái
                    If Not dt.Columns.Contains("Trang_thai") Then dt.Columns.Add("Trang_thai")
                    ' Distinct class IDs, so a class with many rows in the sheet is deleted only
                    ' once.
                    Dim dtLopTinChi = dt.DefaultView.ToTable(True, "ID_lop_tc")

                    ' Codes are trimmed in SQL so they compare equal to untrimmed-free sheet
                    ' values; both lookups are read once before the row loop.
                    Dim dtGiaoVien = Connect.SelectTable("SELECT ID_cb, LTRIM(RTRIM(Ma_cb)) AS Ma_cb FROM PLAN_GiaoVien", False, ESSConnect.CacheConnect.CacheExpiryTime.minutes_05)
                    Dim dtPhongHoc = Connect.SelectTable("SELECT ID_phong, LTRIM(RTRIM(So_phong)) AS So_phong FROM dmPhongHoc", False, ESSConnect.CacheConnect.CacheExpiryTime.minutes_05)
                    If frm.rdXoaDiUplaiHet.Checked Then
                        'xóa những lớp được import về trước
                        For i As Integer = 0 To dtLopTinChi.Rows.Count - 1
                            ' Deletion of every event of each imported class runs before any row
                            ' is written, so rows whose ID was just deleted fall through to the
                            ' INSERT branch; non-numeric class IDs are skipped.
                            SplashScreenManager.Default.SetWaitFormDescription("Xóa: " & i + 1 & " / " & CStr(dtLopTinChi.Rows.Count) & " lớp")
                            Dim id_lop_tc = dtLopTinChi.Rows(i)("ID_lop_tc")
                            If IsNumeric(id_lop_tc) Then
                                Connect.Execute("DELETE PLAN_SukiensTinChi_TC WHERE ID_lop_tc = " & CLng(id_lop_tc))
                            End If
                        Next
                    End If
                    ' Each row has its own Try, so a bad row only marks its own status and the
                    ' loop goes on.
                    For i As Integer = 0 To dt.Rows.Count - 1
                        SplashScreenManager.Default.SetWaitFormDescription("Đang nạp sự kiện: " & i + 1 & " / " & CStr(dt.Rows.Count))
                        Dim dr = dt.Rows(i)
                        Try
                            ' Defaults mark unset values: Thu and Tiet of -1 mean no day or
                            ' period, matching the greater-than -1 checks in Undo and Redo, and
                            ' ID_cb "0" means no teacher.
                            Dim model As New Su_kienModel
                            ' A non-numeric ID or class ID throws here and the row is marked with
                            ' the error.
                            model.ID = CInt(dr("ID"))
                            model.ID_lop_tc = CInt(dr("ID_lop_tc"))
                            model.ID_cb = CStr(0)
                            model.ID_phong = 0
                            model.Thu = -1
                            model.Tiet = -1
                            model.So_tiet = 0
                            model.Tu_tuan = 0
                            model.Den_tuan = 0

                            If dr("Ma_cb").ToString() <> "" Then
                                ' Single quotes are doubled so the code is a valid
                                ' DataTable.Select literal; an unknown code leaves ID_cb at "0".
                                Dim G = dtGiaoVien.Select("Convert(Ma_cb, 'System.String') = '" & dr("Ma_cb").ToString().Replace("'", "''") & "'")
                                If G.Count > 0 Then
                                    model.ID_cb = CStr(G(0)("ID_cb"))
                                End If
                            End If

                            If dr("So_phong").ToString() <> "" Then
                                Dim P = dtPhongHoc.Select("Convert(So_phong, 'System.String') = '" & dr("So_phong").ToString().Replace("'", "''") & "'")
                                If P.Count > 0 Then
                                    ' An unknown room number leaves ID_phong at 0.
                                    model.ID_phong = CInt(P(0)("ID_phong"))
                                End If
                            End If

                            ' Day mapping: "CN" gives 6, a number n gives n minus 2, so "2" gives
                            ' 0 and "7" gives 5; any other text keeps -1.
                            If Not String.IsNullOrEmpty(dr("Thu").ToString()) Then
                                If dr("Thu").ToString().ToUpper() = "CN" Then
                                    model.Thu = 6
                                End If
                                If IsNumeric(dr("Thu").ToString()) Then
                                    model.Thu = CInt(dr("Thu").ToString()) - 2
                                End If
                            End If

                            If Not String.IsNullOrEmpty(dr("Tiet").ToString()) Then
                                ' Tiet "3-5" splits to "3" and becomes 2, a zero-based start
                                ' period; a non-numeric start throws and marks the row as failed.
                                Dim str = dr("Tiet").ToString().Split("-"c)
                                If str.Length > 0 Then
                                    model.Tiet = CInt(str(0).ToString()) - 1
                                End If
                            End If

                            ' So_tiet, Tu_tuan and Den_tuan take the cell only when numeric,
                            ' otherwise they stay 0.
                            If IsNumeric(dr("So_tiet").ToString()) Then
                                model.So_tiet = CInt(dr("So_tiet").ToString())
                            End If

                            If IsNumeric(dr("Tu_tuan").ToString()) Then
                                model.Tu_tuan = CInt(dr("Tu_tuan").ToString())
                            End If

                            If IsNumeric(dr("Den_tuan").ToString()) Then
                                model.Den_tuan = CInt(dr("Den_tuan").ToString())
                            End If

                            ' Updates the existing event with the same ID; ID_cb is written as a
                            ' quoted string, the other values as numbers.
                            Dim stt As String = " IF EXISTS(SELECT ID FROM PLAN_SukiensTinChi_TC WHERE ID = " & model.ID & " )  BEGIN " &
                                     "     UPDATE PLAN_SukiensTinChi_TC SET ID_cb = '" & model.ID_cb & "' , ID_phong = " & model.ID_phong & " , Tiet = " & model.Tiet & " ," &
                                     "So_tiet = " & model.So_tiet & "  ,Thu = " & model.Thu & "  ,Tu_tuan = " & model.Tu_tuan & " ,Den_tuan = " & model.Den_tuan & " " &
                                     " WHERE ID = " & model.ID &
                                     " END "
                            ' Only in the two insert modes is an ELSE branch added. It inserts a
                            ' new row without using model.ID and fixes Da_xep_lich to 1, Loai_tiet
                            ' to 0 and Ca_hoc to -1. In update-only mode a missing ID changes
                            ' nothing, yet the row is still marked successful.
                            If frm.rdUpdateDaCoChuCoThiInsert.Checked Or frm.rdXoaDiUplaiHet.Checked Then
                                stt &= " ELSE  BEGIN " &
                                     "     SET IDENTITY_INSERT PLAN_SukiensTinChi_TC OFF " &
                                     "     INSERT INTO PLAN_SukiensTinChi_TC " &
                                     "     (ID_lop_tc,Thu,Tiet,ID_phong,So_tiet,Da_xep_lich,ID_cb,Loai_tiet,Tu_tuan,Den_tuan,Ca_hoc) " &
                                     "     VALUES " &
                                     "     (" & model.ID_lop_tc & " ," & model.Thu & " ," & model.Tiet & " ," & model.ID_phong & "," & model.So_tiet & " ,1,'" & model.ID_cb & "',0," & model.Tu_tuan & " ," & model.Den_tuan & " ,-1) " &
                                     "     SET IDENTITY_INSERT PLAN_SukiensTinChi_TC ON " &
                                     " END"
                            End If
                            Connect.Execute(stt)
                            dr("Trang_thai") = "Thành công"
                        Catch ex As Exception
                            dr("Trang_thai") = "Lỗi: " & ex.Message
                        End Try

                    Next
                    MessageBox.Show("Hoàn thành!")
                    ' Exports the sheet with its Trang_thai column so the user can see the result
                    ' of each row.
                    ExportDataTableToExcel(dt)
                End If

            End If
        Catch ex As Exception
        Finally
            ' Runs on every exit, including the early ones before the wait form is shown; the
            ' False argument keeps CloseForm from throwing when no form is open.
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub

#End Region


#Region "Nút kiểm tra lớp !Quan trọng"

    ''' <summary>
    ''' Kiểm tra những lớp chưa có lịch
    ''' </summary>
    Private Sub btnKiemTraLopChuaXepLich_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnKiemTraLopChuaXepLich.ItemClick
        Try
            ' Passes the form's current in-memory event and class lists with the semester context;
            ' errors are swallowed and nothing else on this form changes.
            Dim frm As New lorlaVia_ThongKeLopChuaCoLich(mListSuKien, mListLopTinChi, mHoc_ky, mNam_hoc, Ky_dang_ky)
            frm.StartPosition = FormStartPosition.CenterScreen
            frm.ShowDialog()
        Catch ex As Exception

        End Try
    End Sub


    Private Sub btnKiemTraGiaoVienDayKhacCoSo_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnKiemTraGiaoVienDayKhacCoSo.ItemClick
        Try
            Dim frm As New lorlaVia_ThongKeGiaoVienDayNhieuCoSo(mListSuKien, mListLopTinChi, mHoc_ky, mNam_hoc)
            frm.StartPosition = FormStartPosition.CenterScreen
            frm.ShowDialog()
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' thống kê những tiết học / thi HP của lớp trùng với ngày nghỉ lễ
    ''' </summary>
    Private Sub btnKiemTraLichTrungNgayNghiLe_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnKiemTraLichTrungNgayNghiLe.ItemClick
        Try
            Dim frm As New lorlaVia_ThongKeLichTrungNgayNghiLe(mListSuKien, mListLopTinChi, Ky_dang_ky, mHoc_ky, mNam_hoc)
            frm.StartPosition = FormStartPosition.CenterScreen
            frm.ShowDialog()
        Catch ex As Exception

        End Try


    End Sub
#End Region

#Region "Nhóm sao chép, luôn phụ thuộc vào lớp tín chỉ đang chọn."
    Private Sub btnSaoChepSuKienLopTinChi_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnSaoChepSuKienLopTinChi.ItemClick
        Try
            ' Takes the class ID of the focused event row, despite the variable name. With no
            ' focused row this throws, the exception is swallowed and no dialog opens.
            Dim ma_phong As Integer = CType(grvSuKien.GetFocusedDataRow()("ID_lop_tc"), Integer)
            Dim f As New lorlaVia_SaoChepSuKienLopTinChi(Ky_dang_ky, CStr(ma_phong))
            f.StartPosition = FormStartPosition.CenterScreen
            f.ShowDialog()
            ' Reloads the form only when the copy dialog reports that it changed data.
            If CBool(f.Tag) Then
                mnReload_ItemClick(Nothing, Nothing)
            End If
        Catch ex As Exception

        End Try


    End Sub

#End Region


#Region "Nhóm phục vụ thao tác giao diện"
    Private Sub btnLeft_Click(sender As Object, e As EventArgs) Handles btnLeft.Click
        ' Shows both panels and turns off auto column width so the narrower event grid can scroll
        ' horizontally.
        splitSuKienVaGiaoVien.PanelVisibility = DevExpress.XtraEditors.SplitPanelVisibility.Both
        grvSuKien.OptionsView.ColumnAutoWidth = False

    End Sub
    Private Sub btnRight_Click(sender As Object, e As EventArgs) Handles btnRight.Click
        ' Hides the second panel and lets the event grid stretch its columns over the full width.
        splitSuKienVaGiaoVien.PanelVisibility = DevExpress.XtraEditors.SplitPanelVisibility.Panel1
        grvSuKien.OptionsView.ColumnAutoWidth = True
    End Sub


    Private Sub TabPane_Click(sender As Object, e As EventArgs) Handles TabPane.Click
        Try
            ' The tab is recognised by its page Name containing "giaovien" or "phonghoc"; both
            ' schedules load for the week derived from mID_kh_tuan.
            If TabPane.SelectedPage.Name.ToString.ToLower.Contains("giaovien") Then
                If IsNothing(grvSuKien.GetFocusedDataRow) Then
                    LoadLichGiaoVien(GetTuanThuByID_kh(mID_kh_tuan), CStr(0))
                Else
                    Dim id_gv = grvSuKien.GetFocusedDataRow()("ID_cb").ToString()
                    ' Only a GUID teacher ID loads that teacher; with no focused row "0" is
                    ' passed, and with a non-GUID ID an empty string is passed.
                    If IsGuid(id_gv) Then
                        LoadLichGiaoVien(GetTuanThuByID_kh(mID_kh_tuan), CStr(id_gv))
                    Else
                        LoadLichGiaoVien(GetTuanThuByID_kh(mID_kh_tuan), "")
                    End If
                End If
            ElseIf TabPane.SelectedPage.Name.ToString.ToLower.Contains("phonghoc") Then
                If IsNothing(grvSuKien.GetFocusedDataRow) Then
                    LoadLichPhongHoc(GetTuanThuByID_kh(mID_kh_tuan), 0)
                Else
                    ' A non-numeric or non-positive room ID falls back to 0.
                    Dim id_p = CInt(IIf(IsNumeric(grvSuKien.GetFocusedDataRow()("ID_phong")), grvSuKien.GetFocusedDataRow()("ID_phong"), 0))
                    If id_p > 0 Then
                        LoadLichPhongHoc(GetTuanThuByID_kh(mID_kh_tuan), id_p)
                    Else
                        LoadLichPhongHoc(GetTuanThuByID_kh(mID_kh_tuan), 0)

                    End If
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub
#End Region
#Region "Nhóm thao tác Undo và Redo"

    ''' <summary>
    ''' Hoàn tác, bản ghi vừa thay đổi sẽ revert.
    ''' </summary>
    Private Sub btn_Undo_Click(sender As Object, e As EventArgs) Handles btn_Undo.Click
        Undo()
    End Sub

    ''' <summary>
    ''' Hủy hoàn tác
    ''' </summary>
    Private Sub btn_Redo_Click(sender As System.Object, e As System.EventArgs) Handles btn_Redo.Click
        Redo()
    End Sub

    Private Sub Undo()
        Try
            ' An empty change stack means nothing to undo, so the method returns before showing
            ' the wait form.
            If mListSuKienThayDoi.Count = 0 Then
                MessageBox.Show("Không ghi nhận bản ghi thay đổi nào, không thể hoàn tác", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
            SplashScreenManager.Default.SetWaitFormDescription("Loading...")


            Dim lastchange = mListSuKienThayDoi(mListSuKienThayDoi.Count - 1)
            Dim latestobject = mListSuKien.Where(Function(f) (f.ID = lastchange.ID)).FirstOrDefault
            ' The current state is copied onto the redo stack before it is overwritten, so Redo
            ' can restore it. If the ID is missing from mListSuKien, Copy throws, the error is
            ' shown and neither stack changes.
            mListSuKienReThayDoi.Add(latestobject.Copy)


            ' The database is written first; if it fails, the grid, the list and the stack are
            ' left as they were.
            mbllThoiKhoaBieu.bllSuKienTinChi.Update(lastchange, mNam_hoc)
            Dim dataview = CType(grvSuKien.DataSource, DataView)
            For i As Integer = 0 To dataview.Count - 1
                If dataview(i)("ID") = lastchange.ID Then
                    ' Thu and Tiet are cleared first and refilled only when set, so an unset value
                    ' shows blank instead of a stale one.
                    dataview(i)("Thu") = String.Empty
                    dataview(i)("Tiet") = String.Empty
                    dataview(i)("So_tiet") = lastchange.So_tiet
                    dataview(i)("ID_cb") = lastchange.ID_cb
                    dataview(i)("ID_phong") = lastchange.ID_phong
                    dataview(i)("Ho_ten") = lastchange.Ho_ten
                    dataview(i)("Ma_cb") = lastchange.Ma_cb
                    dataview(i)("Tu_tuan") = lastchange.Tu_tuan
                    dataview(i)("Den_tuan") = lastchange.Den_tuan
                    dataview(i)("So_phong") = lastchange.So_phong

                    If lastchange.Tiet > -1 Then
                        ' Rebuilds the display range from the zero-based start, the inverse of the
                        ' import parsing: Tiet 2 with So_tiet 3 shows "3-5".
                        dataview(i)("Tiet") = lastchange.Tiet + 1 & "-" & lastchange.Tiet + lastchange.So_tiet
                    End If
                    If lastchange.Thu > -1 Then
                        dataview(i)("Thu") = lastchange.Thu + 2

                    End If
                    ' Thu 6 gives 8 and is shown as "CN", matching the import's mapping of "CN" to
                    ' 6; Thu 0 shows 2.
                    If (lastchange.Thu + 2) = 8 Then dataview(i)("Thu") = "CN"
                    ' Also updates the shared object in mListSuKien, which the checking dialogs
                    ' receive, so they see the reverted values.
                    Dim originalobject = Me.mListSuKien.Where(Function(f) f.ID = lastchange.ID).FirstOrDefault
                    originalobject.Thu = lastchange.Thu
                    originalobject.Tiet = lastchange.Tiet
                    originalobject.So_tiet = lastchange.So_tiet
                    originalobject.ID_cb = lastchange.ID_cb
                    originalobject.ID_phong = lastchange.ID_phong
                    originalobject.Ho_ten = lastchange.Ho_ten
                    originalobject.Ma_cb = lastchange.Ma_cb
                    originalobject.Tu_tuan = lastchange.Tu_tuan
                    originalobject.Den_tuan = lastchange.Den_tuan
                    originalobject.So_phong = lastchange.So_phong
                    Exit For
                End If
            Next
            ' Pops the applied entry, then refreshes the panels that depend on the focused row.
            mListSuKienThayDoi.Remove(lastchange)
            crdSuKien_FocusedRowChanged(Nothing, Nothing)

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally

            SplashScreenManager.CloseForm(False)


        End Try

    End Sub

    ''' <summary>
    ''' Mirrors Undo with the stacks swapped: it pops from the redo stack and pushes the current
    ''' state back onto the undo stack, so the two can alternate.
    ''' </summary>
    Private Sub Redo()
        Try
            If mListSuKienReThayDoi.Count = 0 Then
                MessageBox.Show("Không ghi nhận bản ghi thay đổi nào, không thể hoàn tác", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
            SplashScreenManager.Default.SetWaitFormDescription("Loading...")


            Dim lastchange = mListSuKienReThayDoi(mListSuKienReThayDoi.Count - 1)
            Dim latestobject = mListSuKien.Where(Function(f) (f.ID = lastchange.ID)).FirstOrDefault
            ' Pushing the current state before overwriting lets a later Undo reverse this redo.
            mListSuKienThayDoi.Add(latestobject.Copy)


            ' The same order as Undo applies: database, then grid row, then the in-memory object,
            ' then the pop.
            mbllThoiKhoaBieu.bllSuKienTinChi.Update(lastchange, mNam_hoc)
            Dim dataview = CType(grvSuKien.DataSource, DataView)
            For i As Integer = 0 To dataview.Count - 1
                If dataview(i)("ID") = lastchange.ID Then
                    dataview(i)("Thu") = String.Empty
                    dataview(i)("Tiet") = String.Empty
                    dataview(i)("So_tiet") = lastchange.So_tiet
                    dataview(i)("ID_cb") = lastchange.ID_cb
                    dataview(i)("ID_phong") = lastchange.ID_phong
                    dataview(i)("Ho_ten") = lastchange.Ho_ten
                    dataview(i)("Ma_cb") = lastchange.Ma_cb
                    dataview(i)("Tu_tuan") = lastchange.Tu_tuan
                    dataview(i)("Den_tuan") = lastchange.Den_tuan
                    dataview(i)("So_phong") = lastchange.So_phong

                    If lastchange.Tiet > -1 Then
                        dataview(i)("Tiet") = lastchange.Tiet + 1 & "-" & lastchange.Tiet + lastchange.So_tiet
                    End If
                    If lastchange.Thu > -1 Then
                        dataview(i)("Thu") = lastchange.Thu + 2

                    End If
                    ' Day 6 is shown as "CN" here too, keeping the display identical to Undo's.
                    If (lastchange.Thu + 2) = 8 Then dataview(i)("Thu") = "CN"

                    Dim originalobject = Me.mListSuKien.Where(Function(f) f.ID = lastchange.ID).FirstOrDefault
                    originalobject.Thu = lastchange.Thu
                    originalobject.Tiet = lastchange.Tiet
                    originalobject.So_tiet = lastchange.So_tiet
                    originalobject.ID_cb = lastchange.ID_cb
                    originalobject.ID_phong = lastchange.ID_phong
                    originalobject.Ho_ten = lastchange.Ho_ten
                    originalobject.Ma_cb = lastchange.Ma_cb
                    originalobject.Tu_tuan = lastchange.Tu_tuan
                    originalobject.Den_tuan = lastchange.Den_tuan
                    originalobject.So_phong = lastchange.So_phong
                    Exit For
                End If
            Next
            mListSuKienReThayDoi.Remove(lastchange)
            crdSuKien_FocusedRowChanged(Nothing, Nothing)

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally

            SplashScreenManager.CloseForm(False)


        End Try

    End Sub
#End Region


    Private Sub luID_co_so_KeyDown(sender As Object, e As KeyEventArgs) Handles luID_co_so.KeyDown
        ' The Delete key clears both the lookup and its filter variable, setting that variable to
        ' 0.
        If e.KeyCode = Keys.Delete Then
            mID_co_so = 0
            DirectCast(luID_co_so, DevExpress.XtraEditors.BaseEdit).EditValue = Nothing
        End If
    End Sub


    Private Sub luID_he_KeyDown(sender As Object, e As KeyEventArgs) Handles luID_he.KeyDown
        If e.KeyCode = Keys.Delete Then
            mID_he = 0
            DirectCast(luID_he, DevExpress.XtraEditors.BaseEdit).EditValue = Nothing
        End If
    End Sub


    Private Sub luID_khoa_KeyDown(sender As Object, e As KeyEventArgs) Handles luID_khoa.KeyDown
        If e.KeyCode = Keys.Delete Then
            mID_khoa = 0
            DirectCast(luID_khoa, DevExpress.XtraEditors.BaseEdit).EditValue = Nothing
        End If
    End Sub

    Private Sub luID_chuyen_nganh_KeyDown(sender As Object, e As KeyEventArgs) Handles luID_chuyen_nganh.KeyDown
        If e.KeyCode = Keys.Delete Then
            mID_chuyen_nganh = 0
            DirectCast(luID_chuyen_nganh, DevExpress.XtraEditors.BaseEdit).EditValue = Nothing
        End If
    End Sub
    Private Sub luKhoa_hoc_KeyDown(sender As Object, e As KeyEventArgs) Handles luKhoa_hoc.KeyDown
        If e.KeyCode = Keys.Delete Then
            mKhoa_hoc = 0
            DirectCast(luKhoa_hoc, DevExpress.XtraEditors.BaseEdit).EditValue = Nothing
        End If
    End Sub

    Private Sub grvTKB_CellMerge(sender As Object, e As CellMergeEventArgs) Handles grvTKB.CellMerge
        ' Only week display columns, whose field names contain "Tuan_" and "_show", are handled;
        ' other columns keep the grid's default merge rules.
        If e.Column.FieldName.Contains("Tuan_") And e.Column.FieldName.Contains("_show") Then
            If tgCheDoMergeCell.Checked Then
                Dim v As GridView = CType(sender, GridView)
                ' With merge mode on, two adjacent cells merge only when both are non-null, equal
                ' as text and non-empty, so blank week slots never join.
                If Not IsNothing(v.GetRowCellValue(e.RowHandle1, e.Column)) And Not IsNothing(v.GetRowCellValue(e.RowHandle2, e.Column)) Then
                    Dim value_at_row1_cell = v.GetRowCellValue(e.RowHandle1, e.Column).ToString
                    Dim value_at_row2_cell = v.GetRowCellValue(e.RowHandle2, e.Column).ToString
                    If value_at_row1_cell = value_at_row2_cell AndAlso
                        (Not String.IsNullOrEmpty(value_at_row1_cell) AndAlso Not String.IsNullOrEmpty(value_at_row2_cell)) Then
                        e.Merge = True
                    End If
                End If
                ' Setting Handled stops the grid from applying its own comparison after this
                ' decision.
                e.Handled = True
            Else
                ' With merge mode off, merging is turned off explicitly for week columns.
                e.Merge = False
                e.Handled = True

            End If
        End If
    End Sub

    Private Sub spEditHight_EditValueChanged(sender As Object, e As EventArgs) Handles spEditHight.EditValueChanged
        ' Convert.ToInt32 rounds the spin editor's decimal value to a whole pixel height for every
        ' row.
        grvTKB.RowHeight = Convert.ToInt32(spEditHight.Value)
    End Sub
End Class
