' Loads the timetable for the chosen registration period and system into a banded grid, then
' checks and saves each cell edit straight to the class and event tables. HienThiThoiKhoaBieu must
' run first, because it fills the shared state the other handlers read: the period bounds mTu_ngay
' and mDen_ngay, bllTKB, mListSuKien, the room table mdtPhong and bllKeHoachTuan. Weekday cells
' hold text such as "1-3,A101;5-6". ValidatingEditor checks that text before an edit is accepted,
' and CellValueChanged then parses the same format again to rebuild the events. A right-click
' popup, an export command and a bulk date-range command complete the editing tools.
Imports ESS.Bussines
Imports DevExpress.XtraGrid.Views.Base
Imports ESSConnect
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraEditors.ViewInfo
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraSplashScreen
Imports System.Drawing
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns

Partial Public Class frmXepThoiKhoaBieu_DonGian
    Inherits System.Windows.Forms.Form

    Private Sub HienThiThoiKhoaBieu()
        Try
            ' Nothing loads until both the period and the system lookups hold positive values, so
            ' the grid keeps its previous source in that case.
            If luDot.EditValue > 0 And luID_he.EditValue > 0 Then
                SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
                SplashScreenManager.Default.SetWaitFormDescription("Đang khởi tạo dữ liệu...")
                ' The period row gives the year and week bounds for the business object, and the
                ' date bounds kept in mTu_ngay and mDen_ngay that later validation compares
                ' against.
                Dim mr() As DataRow = mdtDot.Select("Ky_dang_ky ='" & luDot.EditValue & "'")
                If mr.Length > 0 Then
                    Dim mtu_nam As Integer = CInt(mr(0)("Tu_nam"))
                    Dim mden_nam As Integer = CInt(mr(0)("Den_nam"))
                    Dim mtu_tuan As Integer = CInt(mr(0)("Tu_tuan"))
                    Dim mden_tuan As Integer = CInt(mr(0)("Den_tuan"))
                    mTu_ngay = CDate(mr(0)("Tu_ngay"))
                    mDen_ngay = CDate(mr(0)("Den_ngay"))
                    ' Every load creates a new business object, and the lists and tables below are
                    ' taken from it in turn.
                    bllTKB = New ThoiKhoaBieu_OISP(CInt(luDot.EditValue), mtu_nam, mden_nam, mtu_tuan, mden_tuan, CInt(luID_he.EditValue), CInt(luKhoa.EditValue),
                                                   CInt(luKhoaHoc.EditValue), CInt(luID_chuyen_nganh.EditValue))
                    dtSouce = bllTKB.LoadThoiKhoaBieu_TheoPhamVi()
                    mListSuKien = bllTKB.GetListSuKien()
                    mdtPhong = bllTKB.bllPhongHoc.DanhSachPhongHoc()
                    bllKeHoachTuan = bllTKB.GetKhTuan()
                    grcDanhSach.DataSource = dtSouce
                    ' Runs that handler with no sender so that its logic is applied to the newly
                    ' bound data.
                    luID_bm_EditValueChanged(Nothing, Nothing)
                End If
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            ' Runs whether or not the load failed, so the wait form never stays open after an
            ' error.
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    Private Sub bgrvDanhSach_ValidatingEditor(sender As Object, e As BaseContainerValidateEditorEventArgs) Handles bgrvDanhSach.ValidatingEditor
        Dim grid = DirectCast(sender, ColumnView)
        ' Uses the edit-form column when the event comes from an edit form, and otherwise falls
        ' back to the focused column of the view.
        Dim grCol As GridColumn = If(TryCast(e, DevExpress.XtraGrid.Views.Grid.EditFormValidateEditorEventArgs)?.Column, grid.FocusedColumn)
        Dim dr As DataRow = grid.GetDataRow(grid.FocusedRowHandle)
        ' Weekday columns take segments separated by ";", each written as "from-to" or
        ' "from-to,room". Empty segments are skipped, so a trailing ";" is accepted. Each failing
        ' segment overwrites ErrorText, so the last failure is the message shown.
        If grCol.FieldName.Contains("Thu") Then
            Dim mrSplits As String() = CStr(e.Value).Split(New Char() {";"c})
            For i = 0 To mrSplits.Length - 1
                Dim mrSpliTotal As String() = mrSplits(i).ToString.Split(New Char() {","c})
                If mrSpliTotal(0).ToString.Trim <> "" Then
                    ' A segment with no comma is only a period range. A missing "-" or a
                    ' non-numeric part makes CInt or the index throw, and the catch turns that
                    ' into the format error.
                    If mrSpliTotal.Length = 1 Then
                        Try
                            Dim mrThu__Tiet As String() = mrSpliTotal(0).ToString.Split(New Char() {"-"c})
                            Dim TuTiet As Integer = CInt(mrThu__Tiet(0))
                            Dim DenTiet As Integer = CInt(mrThu__Tiet(1))
                            ' The start must be strictly below the end, so "3-3" is rejected while
                            ' "3-4" passes.
                            If TuTiet >= DenTiet Then
                                e.Valid = False
                                e.ErrorText = "Từ tiết phải nhỏ hơn đến tiết"
                            End If
                        Catch ex As Exception
                            e.Valid = False
                            e.ErrorText = "Vui lòng nhập đúng định dạng [Từ tiết]-[Đến tiết]"
                        End Try
                    ElseIf mrSpliTotal.Length = 2 Then
                        Try
                            Dim mrThu__Tiet As String() = mrSpliTotal(0).ToString.Split(New Char() {"-"c})
                            Dim TuTiet As Integer = CInt(mrThu__Tiet(0))
                            Dim DenTiet As Integer = CInt(mrThu__Tiet(1))
                            If TuTiet >= DenTiet Then
                                e.Valid = False
                                e.ErrorText = "Từ tiết phải nhỏ hơn đến tiết"
                            End If
                            ' The room must match a So_phong in mdtPhong. This is what lets
                            ' CellValueChanged later take element (0) of the same lookup without
                            ' checking for an empty result.
                            Dim numAcc As DataRow() = mdtPhong.Select("So_phong = '" & mrSpliTotal(1).ToString.Trim & "'")
                            If numAcc.Length <= 0 Then
                                e.Valid = False
                                e.ErrorText = "Số phòng " & mrSpliTotal(1).ToString & " không tồn tại trong danh mục"
                            End If
                        Catch ex As Exception
                            e.Valid = False
                            e.ErrorText = "Vui lòng nhập đúng định dạng [Từ tiết]-[Đến tiết]"
                        End Try
                    Else
                        ' A segment with two or more commas cannot be read as range plus room, so
                        ' it is rejected.
                        e.Valid = False
                        e.ErrorText = "Vui lòng nhập đúng định dạng [Từ tiết]-[Đến tiết], [Số phòng]"
                    End If
                End If
            Next
        ElseIf grCol.FieldName = "Tu_ngay" Then
            If e.Value IsNot Nothing Then
                ' The date must fall inside the period bounds, inclusive at both ends. An empty
                ' value skips the check.
                If CDate(e.Value) < mTu_ngay Or CDate(e.Value) > mDen_ngay Then
                    e.Valid = False
                    e.ErrorText = "Thời gian nằm ngoài phạm vi mở đợt"
                End If
            End If
        ElseIf grCol.FieldName = "Den_ngay" Then
            If e.Value IsNot Nothing Then
                If CDate(e.Value) > mDen_ngay Or CDate(e.Value) < mTu_ngay Then
                    e.Valid = False
                    e.ErrorText = "Thời gian nằm ngoài phạm vi mở đợt"
                End If
            End If
        End If

    End Sub

    Private Sub bgrvDanhSach_CellValueChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles bgrvDanhSach.CellValueChanged
        Try
            ' An edit to a locked period is reported and not saved, although the grid cell still
            ' shows the new value.
            If LockKyDangKy Then
                Thongbao("Dữ liệu đợt này đã khoá, bạn không thể thao tác !!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            Dim grvDanhSach As BandedGridView = sender
            Dim dr As DataRow = grvDanhSach.GetDataRow(e.RowHandle)
            Dim dv As DataView = bgrvDanhSach.DataSource
            Dim ID_lop_tc As Integer = dr("ID_lop_tc")

            If e.Column.FieldName.Contains("Thu") Then
                ' The column name is assumed to look like "Thu_<day>", and the number after the
                ' underscore is the weekday stored in Thu.
                Dim mrThu As String() = e.Column.FieldName.Split(New Char() {"_"c})
                Dim mrow As Integer = CInt(mrThu(1))
                Dim dtAdd As New Su_kienModel
                Dim bll As New SuKien_TinChi_OISP
                ' The events are replaced, not merged. All stored events of this class on this
                ' weekday are deleted first, then rebuilt from the new cell text, so an emptied
                ' cell leaves none.
                bll.Delete_XepTheoTuan(New Su_kienModel With {.ID_lop_tc = ID_lop_tc, .Thu = mrow})
                ' Cached events matching class and weekday in mListSuKien are removed from
                ' bllTKB.listSuKien before the new ones are added.
                Dim listSukien = mListSuKien.Where(Function(p As Su_kienModel) p.ID_lop_tc = ID_lop_tc And p.Thu = mrow).ToList()
                For Each itSukien As Su_kienModel In listSukien
                    bllTKB.listSuKien.Remove(itSukien)
                Next
                Dim mrSplits As String() = e.Value.ToString.Split(New Char() {";"c})
                For i = 0 To mrSplits.Length - 1
                    If mrSplits(i).ToString.Trim <> "" Then
                        dtAdd = New Su_kienModel
                        Dim mrSpliTotal As String() = mrSplits(i).ToString.Split(New Char() {","c})
                        Dim mrThu__Tiet As String() = mrSpliTotal(0).ToString.Split(New Char() {"-"c})
                        dtAdd.Thu = mrow
                        ' Periods are stored zero-based with a count. For example, "2-4" gives
                        ' Tiet 1 and So_tiet 4 - 2 + 1 = 3.
                        dtAdd.Tiet = CDbl(mrThu__Tiet(0)) - 1
                        dtAdd.So_tiet = CDbl(mrThu__Tiet(1)) - CDbl(mrThu__Tiet(0)) + 1
                        If mrSpliTotal.Length = 2 Then
                            ' A room is set only when the segment has one. ValidatingEditor has
                            ' already ensured that the room number exists.
                            dtAdd.ID_phong = mdtPhong.Select("So_phong = '" & mrSpliTotal(1).ToString.Trim & "'")(0)("ID_phong")
                        End If
                        dtAdd.ID_lop_tc = ID_lop_tc
                        dtAdd.ID_phong_th = 0
                        dtAdd.isXep = True
                        dtAdd.ID_cb = dr("ID_cb").ToString
                        If IsDate(dr("Tu_ngay")) Then
                            dtAdd.Tu_ngay = dr("Tu_ngay")
                        End If
                        If IsDate(dr("Den_ngay")) Then
                            dtAdd.Den_ngay = dr("Den_ngay")
                        End If
                        ' The event's dates are passed together with its week and year fields,
                        ' which receive the week and year range used for the insert.
                        bllKeHoachTuan.GetTuTuanDenTuanTuNamDenNam(dtAdd.Tu_ngay, dtAdd.Den_ngay, dtAdd.Tu_tuan, dtAdd.Den_tuan, dtAdd.Tu_nam, dtAdd.Den_nam)
                        ' The new event takes the ID returned by the insert before it is added to
                        ' the cached list.
                        dtAdd.ID = bll.InsertVALLALIN_XepTheoTuan(dtAdd)
                        bllTKB.listSuKien.Add(dtAdd)
                    End If
                Next
            ElseIf e.Column.FieldName = "ID_cb" Then
                Dim ID_cb As String = dr("ID_cb").ToString()
                ' The teacher change is written to both the class table and its events. Quotes are
                ' doubled so that the value stays a SQL string literal.
                Dim mr As String = "Update PLAN_LopTinChi_TC set Id_cb='" & ID_cb.Replace("'", "''") & "' where ID_lop_tc=" & dr("ID_lop_tc")
                Connect.Execute(mr)
                mr = "Update PLAN_SukiensTinChi_TC set Id_cb='" & ID_cb.Replace("'", "''") & "' where ID_lop_tc=" & dr("ID_lop_tc")
                Connect.Execute(mr)

                ' The cached events are updated as well, so that they agree with the database
                ' without a reload.
                Dim listSukien = mListSuKien.Where(Function(p As Su_kienModel) p.ID_lop_tc = ID_lop_tc).ToList()
                For Each itSukien As Su_kienModel In listSukien
                    itSukien.ID_cb = ID_cb
                Next
            ElseIf e.Column.FieldName = "So_sv_max" Then
                ' An empty maximum is saved as 0.
                Dim maxSv As Integer = IIf(dr("So_sv_max").ToString <> "", dr("So_sv_max"), 0)
                ' Free seats are recomputed in SQL as the maximum minus the students still
                ' actively registered, meaning not withdrawn and not cancelled. For example, a
                ' maximum of 50 with 42 such students gives Cho_trong 8.
                Dim mr As String = $"UPDATE a SET a.So_sv_max = {maxSv} ,a.Cho_trong = {maxSv} - " & vbCrLf &
                    "(select COUNT (ID_sv) from dbo.STU_DanhSachLopTinChi WHERE ID_lop_tc = a.ID_lop_tc " & vbCrLf &
                    " And Rut_bot_hoc_phan = 0 And Huy_dang_ky = 0) " & vbCrLf &
                    " FROM dbo.PLAN_LopTinChi_TC a " & vbCrLf &
                    " WHERE a.ID_lop_tc = " & dr("ID_lop_tc")
                Connect.Execute(mr)
            ElseIf e.Column.FieldName.Contains("Tu_ngay") Or e.Column.FieldName.Contains("Den_ngay") Then
                ' The event rows are updated only when both dates are valid, so editing one date
                ' while the other is empty saves nothing.
                If IsDate(dr("Tu_ngay")) And IsDate(dr("Den_ngay")) Then
                    Dim dtAdd As New Su_kienModel
                    dtAdd.Tu_ngay = dr("Tu_ngay")
                    dtAdd.Den_ngay = dr("Den_ngay")
                    bllKeHoachTuan.GetTuTuanDenTuanTuNamDenNam(dtAdd.Tu_ngay, dtAdd.Den_ngay, dtAdd.Tu_tuan, dtAdd.Den_tuan, dtAdd.Tu_nam, dtAdd.Den_nam)
                    Dim sql = "UPDATE PLAN_SukiensTinChi_TC Set Tu_ngay = '" & ConvertDateToStringSql(dtAdd.Tu_ngay) & "', Den_ngay = '" & ConvertDateToStringSql(dtAdd.Den_ngay) & "', Tu_tuan = " & dtAdd.Tu_tuan & ", Den_tuan = " & dtAdd.Den_tuan & ", Tu_nam = " & dtAdd.Tu_nam & ", Den_nam =" & dtAdd.Den_nam & " WHERE ID_lop_tc = " & dr("ID_lop_tc")
                    Connect.Execute(sql)

                    ' The same week, year and date values are copied into every cached event of
                    ' the class.
                    Dim listSukien = mListSuKien.Where(Function(p As Su_kienModel) p.ID_lop_tc = ID_lop_tc).ToList()
                    For Each itSukien As Su_kienModel In listSukien
                        itSukien.Tu_nam = dtAdd.Tu_nam
                        itSukien.Den_nam = dtAdd.Den_nam
                        itSukien.Tu_tuan = dtAdd.Tu_tuan
                        itSukien.Den_tuan = dtAdd.Den_tuan
                        itSukien.Tu_ngay = dtAdd.Tu_ngay
                        itSukien.Den_ngay = dtAdd.Den_ngay
                    Next
                End If
            ElseIf e.Column.FieldName = "Ghi_chu" Then
                Dim Ghi_chu As String = "Update PLAN_LopTinChi_TC set Ghi_chu=N'" & dr("Ghi_chu").ToString.Replace("'", "''") & "' where ID_lop_tc=" & dr("ID_lop_tc")
                Connect.Execute(Ghi_chu)
            ElseIf e.Column.FieldName.Contains("Hoc_ky_vao_diem") Or e.Column.FieldName.Contains("Nam_hoc_vao_diem") Then
                ' The row is saved only when the semester is present and not negative and the
                ' school year is non-empty. This lets the pair be entered one column at a time
                ' without writing half a value.
                If dr("Hoc_ky_vao_diem").ToString <> "" AndAlso dr("Hoc_ky_vao_diem") >= 0 AndAlso dr("Nam_hoc_vao_diem").ToString <> "" Then
                    Dim hk_nh As String = "Update PLAN_LopTinChi_TC set Hoc_ky_vao_diem=" & dr("Hoc_ky_vao_diem") & ", Nam_hoc_vao_diem=N'" & dr("Nam_hoc_vao_diem").ToString.Trim.Replace("'", "''") & "'  where ID_lop_tc=" & dr("ID_lop_tc")
                    Connect.Execute(hk_nh)
                End If
            ElseIf e.Column.FieldName = "isHien_thi_tren_cong" Then
                ' The checkbox value is stored as 1 or 0.
                Dim isHien_thi_tren_cong = "Update PLAN_LopTinChi_TC set isHien_thi_tren_cong= " & IIf(dr("isHien_thi_tren_cong"), 1, 0) & " where ID_lop_tc=" & dr("ID_lop_tc")
                Connect.Execute(isHien_thi_tren_cong)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub bgrvDanhSach_CellValueChanging(sender As Object, e As CellValueChangedEventArgs) Handles bgrvDanhSach.CellValueChanging

    End Sub

    Private Sub lueGiaoVien_KeyDown(sender As Object, e As KeyEventArgs) Handles lueGiaoVien.KeyDown
        ' Pressing Delete clears the chosen teacher.
        If e.KeyCode = Keys.Delete Then
            Dim item = TryCast(sender, DevExpress.XtraEditors.GridLookUpEdit)
            item.EditValue = Nothing
        End If
    End Sub

    Private Sub bgrvDanhSach_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles bgrvDanhSach.MouseUp
        Try
            If e.Button = Windows.Forms.MouseButtons.Right Then
                Dim gr = bgrvDanhSach
                Dim selectRow = gr.FocusedRowHandle
                Dim rowView = DirectCast(gr.GetFocusedRow, System.Data.DataRowView)
                ' No popup opens when there is no focused row or when the focused row is the
                ' new-item row.
                If rowView Is Nothing OrElse rowView.IsNew Then Exit Sub
                If selectRow >= 0 Then
                    ' The menu opens at the current screen cursor position.
                    PopupMenu1.ShowPopup(BarManager1, New Point(Windows.Forms.Control.MousePosition.X, Windows.Forms.Control.MousePosition.Y))
                Else
                    PopupMenu1.HidePopup()
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnExport_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnExport.ItemClick
        ' Exports the grid control as it currently appears.
        ExportGirdControlToFile(grcDanhSach)
    End Sub

    Private Sub btnApDungTuNgayDenNgay_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnApDungTuNgayDenNgay.ItemClick
        Try
            ' The lock state is read fresh for the selected period instead of using the
            ' LockKyDangKy field.
            Dim isLockKyDkh = GetLockKyDangKy(CInt(luDot.EditValue))
            If isLockKyDkh Then
                Thongbao("Dữ liệu đợt này đã khoá, bạn không thể thao tác !!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            Dim mdv = DirectCast(bgrvDanhSach.DataSource, DataView)
            Dim frm As New frmChon_TuNgayDenNgay
            frm.ShowDialog()
            ' Tag is treated as the dialog's confirmation flag, so closing the dialog without
            ' confirming changes nothing.
            If frm.Tag Then
                ' Both chosen dates must lie within the period bounds, checked the same way
                ' ValidatingEditor checks one date.
                If frm.Tu_ngay < mTu_ngay Or frm.Tu_ngay > mDen_ngay Or frm.Den_ngay > mDen_ngay Or frm.Den_ngay < mTu_ngay Then
                    Thongbao("Thời gian bạn chọn ngoài phạm vi mở đợt vui lòng chọn lại", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    Exit Sub
                End If
                For i = 0 To mdv.Count - 1
                    ' Only rows ticked in the Chon column are changed, in the order of the current
                    ' view.
                    If mdv(i)("Chon") Then
                        Dim dtUpdate As New Su_kienModel
                        ' The grid row is updated first, and then both tables are written for that
                        ' class, one row at a time.
                        mdv(i)("Tu_ngay") = frm.Tu_ngay
                        mdv(i)("Den_ngay") = frm.Den_ngay
                        bllKeHoachTuan.GetTuTuanDenTuanTuNamDenNam(frm.Tu_ngay, frm.Den_ngay, dtUpdate.Tu_tuan, dtUpdate.Den_tuan, dtUpdate.Tu_nam, dtUpdate.Den_nam)
                        Dim sql = "UPDATE PLAN_SukiensTinChi_TC Set Tu_ngay = '" & ConvertDateToStringSql(frm.Tu_ngay) & "', Den_ngay = '" & ConvertDateToStringSql(frm.Den_ngay) & "', Tu_tuan = " & dtUpdate.Tu_tuan & ", Den_tuan = " & dtUpdate.Den_tuan & ", Tu_nam = " & dtUpdate.Tu_nam & ", Den_nam =" & dtUpdate.Den_nam & " WHERE ID_lop_tc = " & mdv(i)("ID_lop_tc")
                        ESSConnect.Connect.Execute(sql)
                        ' The class table receives the dates and the week range only, while the
                        ' event table above also receives the year range.
                        sql = "UPDATE PLAN_LopTinChi_TC Set Tu_ngay = '" & ConvertDateToStringSql(frm.Tu_ngay) & "', Den_ngay = '" & ConvertDateToStringSql(frm.Den_ngay) & "', Tu_tuan = " & dtUpdate.Tu_tuan & ", Den_tuan = " & dtUpdate.Den_tuan & " WHERE ID_lop_tc = " & mdv(i)("ID_lop_tc")
                        ESSConnect.Connect.Execute(sql)
                    End If
                Next
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

End Class
