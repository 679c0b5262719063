' Drives the session grid of the manual timetable form: it colours schedule cells by conflict
' type, merges equal cells, draws the tooltip, adds and deletes sessions, and sets or clears a
' session's day, period, room and teacher. Each edit finds the Su_kienModel in mListSuKien by ID
' and changes it in memory. It then persists the change through mbllThoiKhoaBieu.bllSuKienTinChi,
' copies the new values into grvSuKien cells, and reloads the calendar with LoadLich, plus the
' room or teacher schedule when one changed. mID tracks the current session, and the Locked flag
' gates most schedule changes. UpdateTietDaXep recomputes a credit class's placed-period total
' after a clear.
Imports DevExpress
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class lorlaVia_XepThoiKhoaBieuThuCong
    Inherits System.Windows.Forms.Form

#Region "Form"
    ''' <summary>
    ''' Styles each visible data cell from its companion column named FieldName + "_hide". If that
    ''' column's display text equals one of the eLOAI_TRUNG_SU_KIEN names, the cell gets the
    ''' matching colour pair, and r can equal at most one name. The isFocused check runs last, so a
    ''' focused cell shows LightSeaGreen even over a conflict colour. Exceptions are swallowed,
    ''' leaving the cell in its default appearance.
    ''' </summary>
    Private Sub grvLichDaoTao_RowCellStyle_1(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowCellStyleEventArgs)
        Try
            Dim view As GridView = CType(sender, GridView)

            ' Skipping columns whose name contains "hide" stops the companion columns from looking
            ' up a FieldName_hide_hide column of their own.
            If e.Column.FieldName <> "Ten_mon" And e.Column.Visible _
                And Not e.Column.FieldName.Contains("hide") Then
                Dim r As String = view.GetRowCellDisplayText(e.RowHandle, view.Columns(e.Column.FieldName.ToString() + "_hide"))
                If r = EnumNConst.eLOAI_TRUNG_SU_KIEN.SU_KIEN_CUNG_MON.ToString Then
                    e.Appearance.BackColor = Color.Red
                    e.Appearance.BackColor2 = Color.Red
                End If
                If r = EnumNConst.eLOAI_TRUNG_SU_KIEN.SU_KIEN_CUNG_NHOM_LOP.ToString Then
                    e.Appearance.BackColor = Color.Yellow
                    e.Appearance.BackColor2 = Color.Yellow
                End If
                If r = EnumNConst.eLOAI_TRUNG_SU_KIEN.SU_KIEN_CHUNG_CUNG_NHOM_LOP.ToString Then
                    e.Appearance.BackColor = Color.LightPink
                    e.Appearance.BackColor2 = Color.Violet
                End If
                If r = EnumNConst.eLOAI_TRUNG_SU_KIEN.SU_KIEN_TRUOC.ToString Then
                    e.Appearance.BackColor = Color.WhiteSmoke
                    e.Appearance.BackColor2 = Color.LightGray
                End If

                If r = EnumNConst.eLOAI_TRUNG_SU_KIEN.SU_KIEN_SAU.ToString Then
                    e.Appearance.BackColor = Color.LightCyan
                    e.Appearance.BackColor2 = Color.LightGreen
                End If
            End If
            ' isFocused holds the field name of the highlighted column for this row. An empty
            ' value means no cell in the row is highlighted.
            Dim fo As String = view.GetRowCellDisplayText(e.RowHandle, view.Columns("isFocused"))
            If fo <> "" And fo = e.Column.FieldName.ToString Then
                e.Appearance.BackColor2 = Color.LightSeaGreen
                e.Appearance.BackColor = Color.LightSeaGreen
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Owner-draws the tooltip with the default background and text. Any drawing error is rethrown
    ''' to the caller.
    ''' </summary>
    Private Sub ttTKB_Draw(sender As Object, e As DrawToolTipEventArgs) Handles ttTKB.Draw
        Try
            e.DrawBackground()
            e.DrawText()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Adds a session after confirmation. The session with ID mID is copied, the copy is reset to
    ''' an unplaced state and inserted, and the new ID returned by Insert is stored on the copy
    ''' before it joins listSuKien. The class list and calendar are then reloaded so the new row
    ''' appears.
    ''' </summary>
    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If DialogResult.Yes = MessageBox.Show("Bạn có muốn tạo thêm buổi học cho lớp tín chỉ này ?", "Lưu ý", MessageBoxButtons.YesNo, MessageBoxIcon.Information) Then
            Dim ltc As ESS.Bussines.Su_kienModel = (From x In mListSuKien Where x.ID = mID).FirstOrDefault
            Dim item As ESS.Bussines.Su_kienModel = ltc.Copy
            ' Day and period -1, weeks 0 and isXep False are the values UpdateTietDaXep filters
            ' out, so the new session counts no periods until it is placed.
            item.Thu = -1
            item.Tiet = -1
            item.isXep = False
            item.Tu_tuan = 0
            item.Den_tuan = 0

            item.ID = mbllThoiKhoaBieu.bllSuKienTinChi.Insert(item)
            mbllThoiKhoaBieu.listSuKien.Add(item)
            LoadLopTinChi()
            LoadLich()
        End If
    End Sub
    ''' <summary>
    ''' Deletes the session with ID mID from storage and from listSuKien after confirmation, then
    ''' reloads the class list and calendar.
    ''' </summary>
    Private Sub ToolStripButton4_Click(sender As Object, e As EventArgs)
        If DialogResult.Yes = MessageBox.Show("Bạn có muốn xóa buổi học cho lớp tín chỉ này ?", "Lưu ý", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) Then
            Dim ltc As ESS.Bussines.Su_kienModel = (From x In mListSuKien Where x.ID = mID).FirstOrDefault
            mbllThoiKhoaBieu.bllSuKienTinChi.Delete(ltc)
            mbllThoiKhoaBieu.listSuKien.Remove(ltc)
            LoadLopTinChi()
            LoadLich()
        End If
    End Sub


#End Region
#Region "Xếp thời khóa biểu"

    ''' <summary>
    ''' Book applies the day, period and the session's current room to sk, so sk.Thu and sk.Tiet
    ''' read afterwards hold the booked values. The grid shows them 1-based. For example, Thu 0,
    ''' Tiet 2 and So_tiet 3 display as Thu 2 and Tiet "3-5".
    ''' </summary>
    Private Sub Set_Buoi_hoc(ByVal sk As ESS.Bussines.Su_kienModel, ByVal Thu As Integer, ByVal Tiet As Integer)
        Dim bh As New ESS.Bussines.Buoi_hoc(Thu, Tiet, sk.ID_phong, 0)
        mbllThoiKhoaBieu.Book(sk, bh)
        mbllThoiKhoaBieu.bllSuKienTinChi.Update(sk, mNam_hoc)
        ' The focused row is saved before LoadLich and restored afterwards, because the reload can
        ' move focus off the session just placed.
        Dim rowFocus As Integer = grvSuKien.FocusedRowHandle
        grvSuKien.SetFocusedRowCellValue("Thu", sk.Thu + 2)
        ' & binds looser than +, so both sums are numeric before concatenation. Tiet 2 with
        ' So_tiet 3 gives "3" & "-" & "5".
        grvSuKien.SetFocusedRowCellValue("Tiet", sk.Tiet + 1 & "-" & sk.Tiet + sk.So_tiet)
        LoadLich()
        mID = sk.ID
        grvSuKien.FocusedRowHandle = rowFocus
    End Sub
    ''' <summary>
    ''' Sets a session's room unless the schedule is Locked. The model, the grid row at rowIdx and
    ''' the stored room are all updated. Then the calendar and that room's schedule for the week
    ''' picked by mID_kh_tuan are reloaded.
    ''' </summary>
    Private Sub Set_phong_hoc(ByVal objSuKienIdx As ESS.Bussines.Su_kienModel, ByVal ID_phong As Integer, ByVal So_phong As String, ByVal rowIdx As Integer)
        If Locked Then
            mdlMsg.Thongbao("Lịch học đã bị khóa, bạn chỉ có thể xếp giáo viên. Vui lòng mở khóa để có thể thay đổi lịch học.", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Else
            objSuKienIdx.ID_phong = ID_phong
            objSuKienIdx.So_phong = So_phong
            ' SetLichHoc is called after every field change in this file and before persisting, so
            ' the model's derived schedule data reflects the new value.
            objSuKienIdx.SetLichHoc()
            grvSuKien.SetRowCellValue(rowIdx, "So_phong", So_phong)
            grvSuKien.SetRowCellValue(rowIdx, "ID_phong", ID_phong)
            mID = objSuKienIdx.ID
            mbllThoiKhoaBieu.bllSuKienTinChi.Update_PhongHoc(objSuKienIdx)
            LoadLich()
            LoadLichPhongHoc(GetTuanThuByID_kh(mID_kh_tuan), objSuKienIdx.ID_phong)
        End If
    End Sub
    ''' <summary>
    ''' Sets a session's teacher. Unlike room and day edits, this has no Locked check, which matches
    ''' the message that a locked schedule still allows teacher assignment. Lesson content is
    ''' updated too, but only when chkChoPhepThayDoiKhauBai is checked.
    ''' </summary>
    Private Sub Set_giao_vien(ByVal objSuKienIdx As ESS.Bussines.Su_kienModel, ByVal ID_cb As String, ByVal Ho_ten As String, ByVal Ma_cb As String, ByVal rowIdx As Integer)
        Dim ltc As ESS.Bussines.LopTinChiModel = (From x In mListLopTinChi Where x.ID = objSuKienIdx.ID_lop_tc).FirstOrDefault
        objSuKienIdx.ID_cb = ID_cb
        objSuKienIdx.Ho_ten = Ho_ten
        objSuKienIdx.Ma_cb = Ma_cb
        objSuKienIdx.SetLichHoc()
        grvSuKien.SetRowCellValue(rowIdx, "Ho_ten", Ho_ten)
        grvSuKien.SetRowCellValue(rowIdx, "Ma_cb", Ma_cb)
        grvSuKien.SetRowCellValue(rowIdx, "ID_cb", ID_cb)
        mID = objSuKienIdx.ID
        mbllThoiKhoaBieu.bllSuKienTinChi.Update_GiaoVien(objSuKienIdx)
        If chkChoPhepThayDoiKhauBai.Checked Then
            mbllThoiKhoaBieu.bllSuKienTinChi.UpdateKhauBai(objSuKienIdx)
        End If

        LoadLich()
        LoadLichGiaoVien(GetTuanThuByID_kh(mID_kh_tuan), objSuKienIdx.ID_cb)
    End Sub
    Private Sub btnChonLop_Click(sender As Object, e As EventArgs)

    End Sub

#End Region


    ''' <summary>
    ''' Refits column widths whenever new data is bound. Errors are ignored.
    ''' </summary>
    Private Sub grvSuKien_DataSourceChanged(sender As Object, e As EventArgs) Handles grvSuKien.DataSourceChanged
        Try
            grvSuKien.BestFitColumns()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Decides cell merging itself and always sets Handled, so the grid's default merge never runs.
    ''' Two cells merge only when both their values and the values in the column named by the
    ''' column's Tag are equal. This keeps identical text from different events as separate cells.
    ''' </summary>
    Private Sub grvSuKien_CellMerge(sender As Object, e As CellMergeEventArgs) Handles grvSuKien.CellMerge
        Dim view As GridView
        view = CType(sender, GridView)
        If view Is Nothing Then Return
        If ((e.Column.OptionsColumn.AllowMerge = DefaultBoolean.False) _
        Or (Not e.Column.Visible)) Then
            Return
        End If
        Dim val1 As String = Convert.ToString(view.GetRowCellValue(e.RowHandle1, e.Column))
        Dim val1_hide As String = Convert.ToString(view.GetRowCellValue(e.RowHandle1, e.Column.Tag.ToString))
        Dim val2 As String = Convert.ToString(view.GetRowCellValue(e.RowHandle2, e.Column))
        Dim val2_hide As String = Convert.ToString(view.GetRowCellValue(e.RowHandle2, e.Column.Tag.ToString))
        If val1_hide = val2_hide And val1 = val2 Then
            e.Merge = True
            e.Handled = True
        Else
            e.Merge = False
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' The Delete key clears the field under the focused column of the focused session. It is
    ''' refused when the form is Locked, the row is Locked, or CheckNhatKyTheoDoiLop returns False
    ''' for the session. Each branch snapshots the model, clears one field, persists it, and logs
    ''' the snapshot with a description in mListSuKienThayDoi. It then refreshes the grid and the
    ''' placed-period total. Any exception ends the handler silently.
    ''' </summary>
    Private Sub grcSuKien_KeyDown(sender As Object, e As KeyEventArgs) Handles grcSuKien.KeyDown
        Try
            If e.KeyCode = Keys.Delete Then
                If Locked Then
                    MessageBox.Show("Lịch học này đã bị khóa. Vui lòng mở khóa để có thể thay đổi lịch học.", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
                If CBool(grvSuKien.GetFocusedDataRow.Item("Locked")) = True Then
                    MessageBox.Show("Sự kiện này đã bị khóa. Bạn không thể xóa thông tin này!", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
                If Not CheckNhatKyTheoDoiLop(CInt(grvSuKien.GetFocusedDataRow.Item("ID"))) Then
                    MessageBox.Show("Sự kiện này đã checkin trên cổng, bạn không thể chỉnh sửa nó nữa./.", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If

                If grvSuKien.FocusedColumn.FieldName = "Ho_ten" Or grvSuKien.FocusedColumn.FieldName = "Ma_cb" Then
                    Dim ID_sk As Integer = grvSuKien.GetFocusedDataRow.Item("ID")
                    Dim objSuKienIdx As ESS.Bussines.Su_kienModel = (From x In mListSuKien Where x.ID = ID_sk).FirstOrDefault
                    ' The copy is taken before clearing, so the change log keeps the old values
                    ' and LoadLichGiaoVien below gets the teacher who was removed.
                    Dim objSklResult As ESS.Bussines.Su_kienModel = objSuKienIdx.Copy
                    objSuKienIdx.ID_cb = 0
                    objSuKienIdx.Ma_cb = String.Empty
                    objSuKienIdx.Ho_ten = String.Empty
                    objSuKienIdx.SetLichHoc()
                    mbllThoiKhoaBieu.bllSuKienTinChi.Update(objSuKienIdx, mNam_hoc)
                    objSklResult.Mo_ta_thay_doi = "Xóa cán bộ"
                    mListSuKienThayDoi.Add(objSklResult)
                    grvSuKien.SetFocusedRowCellValue("Ho_ten", objSuKienIdx.Ho_ten)
                    grvSuKien.SetFocusedRowCellValue("Ma_cb", objSuKienIdx.Ma_cb)
                    grvSuKien.SetFocusedRowCellValue("ID_cb", objSuKienIdx.ID_cb)
                    If IsNumeric(grvSuKien.GetFocusedDataRow.Item("So_tiet_da_xep")) Then
                        UpdateTietDaXep(objSuKienIdx)
                    End If
                    ' Reloads the schedule of the removed teacher, taken from the snapshot,
                    ' because the model's ID_cb is now 0.
                    LoadLichGiaoVien(GetTuanThuByID_kh(mID_kh_tuan), objSklResult.ID_cb)
                End If
                If grvSuKien.FocusedColumn.FieldName = "So_phong" Then
                    If Locked Then
                        mdlMsg.Thongbao("Lịch học đã bị khóa, bạn chỉ có thể xếp giáo viên. Vui lòng mở khóa để có thể thay đổi lịch học.", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                        Exit Sub
                    End If
                    Dim ID_sk As Integer = grvSuKien.GetFocusedDataRow.Item("ID")
                    Dim objSuKienIdx As ESS.Bussines.Su_kienModel = (From x In mListSuKien Where x.ID = ID_sk).FirstOrDefault
                    Dim objSklResult As ESS.Bussines.Su_kienModel = objSuKienIdx.Copy
                    objSuKienIdx.ID_phong = 0
                    objSuKienIdx.So_phong = String.Empty
                    ' UpdateTietDaXep here runs before SetLichHoc and Update, unlike the other
                    ' branches. The count reads only isXep, day, period, weeks and years, never
                    ' the room, so the total is unaffected.
                    If IsNumeric(grvSuKien.GetFocusedDataRow.Item("So_tiet_da_xep")) Then
                        UpdateTietDaXep(objSuKienIdx)
                    End If
                    objSuKienIdx.SetLichHoc()
                    mbllThoiKhoaBieu.bllSuKienTinChi.Update(objSuKienIdx, mNam_hoc)
                    objSklResult.Mo_ta_thay_doi = "Xóa phòng"
                    mListSuKienThayDoi.Add(objSklResult)
                    grvSuKien.SetFocusedRowCellValue("So_phong", objSuKienIdx.So_phong)
                    grvSuKien.SetFocusedRowCellValue("ID_phong", objSuKienIdx.ID_phong)
                    ' Uses the snapshot's room ID, since the model's ID_phong is now 0.
                    LoadLichPhongHoc(GetTuanThuByID_kh(mID_kh_tuan), objSklResult.ID_phong)
                End If
                If grvSuKien.FocusedColumn.FieldName = "Thu" Then
                    If Locked Then
                        mdlMsg.Thongbao("Lịch học đã bị khóa, bạn chỉ có thể xếp giáo viên. Vui lòng mở khóa để có thể thay đổi lịch học.", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                        Exit Sub
                    End If
                    Dim ID_sk As Integer = grvSuKien.GetFocusedDataRow.Item("ID")
                    Dim objSuKienIdx As ESS.Bussines.Su_kienModel = (From x In mListSuKien Where x.ID = ID_sk).FirstOrDefault
                    Dim objSklResult As ESS.Bussines.Su_kienModel = objSuKienIdx.Copy
                    ' Day -1 marks the session unplaced, so UpdateTietDaXep stops counting it.
                    objSuKienIdx.Thu = -1
                    objSuKienIdx.SetLichHoc()

                    mbllThoiKhoaBieu.bllSuKienTinChi.Update(objSuKienIdx, mNam_hoc)
                    objSklResult.Mo_ta_thay_doi = "Xóa thứ"
                    mListSuKienThayDoi.Add(objSklResult)
                    grvSuKien.SetFocusedRowCellValue("Thu", String.Empty)
                    If IsNumeric(grvSuKien.GetFocusedDataRow.Item("So_tiet_da_xep")) Then
                        UpdateTietDaXep(objSuKienIdx)
                    End If
                    LoadLich()
                End If
                If grvSuKien.FocusedColumn.FieldName = "Tiet" Then
                    If Locked Then
                        mdlMsg.Thongbao("Lịch học đã bị khóa, bạn chỉ có thể xếp giáo viên. Vui lòng mở khóa để có thể thay đổi lịch học.", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                        Exit Sub
                    End If
                    Dim ID_sk As Integer = grvSuKien.GetFocusedDataRow.Item("ID")
                    Dim objSuKienIdx As ESS.Bussines.Su_kienModel = (From x In mListSuKien Where x.ID = ID_sk).FirstOrDefault
                    Dim objSklResult As ESS.Bussines.Su_kienModel = objSuKienIdx.Copy
                    ' Period -1 likewise excludes the session from the placed-period count.
                    objSuKienIdx.Tiet = -1
                    objSuKienIdx.SetLichHoc()
                    mbllThoiKhoaBieu.bllSuKienTinChi.Update(objSuKienIdx, mNam_hoc)
                    objSklResult.Mo_ta_thay_doi = "Xóa tiết"
                    mListSuKienThayDoi.Add(objSklResult)
                    grvSuKien.SetFocusedRowCellValue("Tiet", String.Empty)
                    If IsNumeric(grvSuKien.GetFocusedDataRow.Item("So_tiet_da_xep")) Then
                        UpdateTietDaXep(objSuKienIdx)
                    End If
                    LoadLich()
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Recounts the periods already placed for the session's class. Only sessions marked isXep with
    ''' a day and period of 0 or more and a positive first week and last week are counted, so an unplaced session (day or
    ''' period -1, weeks 0) adds nothing.
    ''' </summary>
    Private Sub UpdateTietDaXep(ByVal sk As ESS.Bussines.Su_kienModel)
        Dim ListSuKienOnTKB As List(Of ESS.Bussines.Su_kienModel) = (From x In mListSuKien Where x.isXep = True And
                                                                                   x.ID_lop_tc = sk.ID_lop_tc And
                                                                                  x.Thu >= 0 And
                                                                                  x.Tiet >= 0 And
                                                                                  x.Tu_tuan > 0 And
                                                                                  x.Den_tuan > 0 Order By x.Buoi_so).ToList
        Dim SoTietChuan As Integer = 0
        Dim SoTietRieng As Integer = 0
        Dim SoTietDaXep As Integer = 0
        For Each item As ESS.Bussines.Su_kienModel In ListSuKienOnTKB
            If item.Thu < 0 Then Continue For
            If item.Tiet < 0 Then Continue For
            If item.Tu_tuan <= 0 Then Continue For
            If item.Den_tuan <= 0 Then Continue For
            ' When both years are set and differ, week numbers cannot simply be subtracted.
            ' Instead the distinct Tu_ngay values in mdtKeHoachTuan that fall in [Tu_ngay,
            ' Den_ngay) are counted, and Den_ngay itself is excluded. Otherwise periods equal
            ' So_tiet × (Den_tuan − Tu_tuan + 1). For example, 3 periods over weeks 2 to 10 gives
            ' 27.
            If item.Tu_nam <> 0 And item.Den_nam <> 0 And item.Tu_nam <> item.Den_nam Then
                Dim lstThu As New List(Of Date)
                For Each nghi_row As DataRow In mdtKeHoachTuan.Rows
                    If CDate(nghi_row.Item("Tu_ngay").ToString) >= item.Tu_ngay And CDate(nghi_row.Item("Tu_ngay").ToString) < item.Den_ngay Then
                        If Not lstThu.Contains(CDate(nghi_row.Item("Tu_ngay").ToString)) Then lstThu.Add(CDate(nghi_row.Item("Tu_ngay").ToString))
                    End If
                Next
                SoTietChuan = SoTietChuan + item.So_tiet * lstThu.Count
            Else
                SoTietChuan = SoTietChuan + item.So_tiet * (item.Den_tuan - item.Tu_tuan + 1)
            End If

            ' Each off-day row with numeric week bounds subtracts So_tiet once when its comma list
            ' Thus contains the session's day number and its week range overlaps the session's.
            ' The amount does not depend on how many weeks overlap. For example, Thu 3, So_tiet 3,
            ' weeks 2 to 10 and a row with Thus "3,5" for weeks 5 to 5 takes 3 off.
            If Not IsNothing(mdtLichBanNgayNghi) Then
                For Each nghi_row As DataRow In mdtLichBanNgayNghi.Rows
                    If Not IsNumeric(nghi_row.Item("Tu_tuan").ToString) Then Continue For
                    If Not IsNumeric(nghi_row.Item("Den_tuan").ToString) Then Continue For
                    If nghi_row.Item("Thus").ToString.Split(",").Contains(CStr(item.Thu)) And nghi_row.Item("Tu_tuan") <= item.Den_tuan And nghi_row.Item("Den_tuan") >= item.Tu_tuan Then
                        SoTietRieng = SoTietRieng + item.So_tiet
                    End If
                Next
            End If
        Next
        ' Continuing that example gives 27 − 3 = 24. Off-day rows can subtract more than was
        ' counted, so the result is clamped at 0.
        SoTietDaXep = SoTietChuan - SoTietRieng
        If SoTietDaXep < 0 Then
            SoTietDaXep = 0
        End If
        ' The total is written to the class model and to every row of that class in the grid's
        ' DataView, since all session rows of one class show the same class total.
        Dim ltc As ESS.Bussines.LopTinChiModel = (From x In mListLopTinChi Where x.ID = sk.ID_lop_tc).FirstOrDefault
        ltc.So_tiet_da_xep = SoTietDaXep
        Dim dv As DataView = CType(grvSuKien.DataSource, DataView)
        For i As Integer = 0 To dv.Count - 1
            If dv(i).Item("ID_lop_tc") = sk.ID_lop_tc Then
                dv(i).Item("So_tiet_da_xep") = SoTietDaXep
            End If
        Next
    End Sub

End Class
