' Event handlers for the manual timetable form. They color and tooltip the weekly schedule grid
' (grvLichDaoTao) from companion "_hide" columns, which hold a conflict-type name for each cell.
' They also add or delete sessions (Su_kienModel) of a credit class and assign a slot, room or
' teacher. Each change follows the same order: update the in-memory model, mirror it into the
' grvSuKien row, persist it through mbllThoiKhoaBieu.bllSuKienTinChi, then reload the grids. The
' shared state is mID, the ID of the currently selected event, along with mListSuKien, Locked and
' the mQuyen permissions.
Imports ESS.Bussines
Imports ESS.Objects
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraEditors.Repository

Partial Public Class frmXepLichThuCong_New_ListVALLALIN
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' For every visible column except Ten_mon and the "_hide" columns, reads the display text of
    ''' the companion column named field + "_hide" and compares it with the eLOAI_TRUNG_SU_KIEN
    ''' member names. For example, a cell whose companion holds "SU_KIEN_CUNG_MON" turns red. The
    ''' five names differ, so at most one color branch applies. Any exception is swallowed, which
    ''' leaves the cell with its default look.
    ''' </summary>
    Private Sub grvLichDaoTao_RowCellStyle_1(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellStyleEventArgs) Handles grvLichDaoTao.RowCellStyle
        Try
            Dim vw As GridView = CType(sender, GridView)
            Dim strValHide As String
            If e.Column.FieldName <> "Ten_mon" And _
                e.Column.Visible = True And Not e.Column.FieldName.Contains("hide") Then
                ''ĐÁNH DẤU CÁC KHỐI SỰ KIỆN TRÙNG THEO TỪNG LOẠI
                strValHide = vw.GetRowCellDisplayText(e.RowHandle, vw.Columns(e.Column.FieldName.ToString + "_hide"))
                If strValHide = EnumNConst.eLOAI_TRUNG_SU_KIEN.SU_KIEN_CUNG_MON.ToString Then e.Appearance.BackColor = Color.Red : e.Appearance.BackColor2 = Color.Red
                If strValHide = EnumNConst.eLOAI_TRUNG_SU_KIEN.SU_KIEN_CUNG_NHOM_LOP.ToString Then e.Appearance.BackColor = Color.Yellow : e.Appearance.BackColor2 = Color.Yellow
                If strValHide = EnumNConst.eLOAI_TRUNG_SU_KIEN.SU_KIEN_CHUNG_CUNG_NHOM_LOP.ToString Then e.Appearance.BackColor = Color.LightPink : e.Appearance.BackColor2 = Color.Violet
                If strValHide = EnumNConst.eLOAI_TRUNG_SU_KIEN.SU_KIEN_TRUOC.ToString Then e.Appearance.BackColor = Color.WhiteSmoke : e.Appearance.BackColor2 = Color.LightGray
                If strValHide = EnumNConst.eLOAI_TRUNG_SU_KIEN.SU_KIEN_SAU.ToString Then e.Appearance.BackColor = Color.LightCyan : e.Appearance.BackColor2 = Color.LightGreen
            End If
            ' The isFocused column stores the field name of the one cell in that row to highlight.
            ' An empty value means no cell is marked.
            Dim FocusVal As String
            FocusVal = vw.GetRowCellDisplayText(e.RowHandle, vw.Columns("isFocused"))
            If FocusVal <> "" And FocusVal = e.Column.FieldName.ToString Then
                e.Appearance.BackColor2 = Color.LightSeaGreen
                e.Appearance.BackColor = Color.LightSeaGreen
                ' Moving the focused row from inside the style event means focus follows whichever
                ' row has the marked cell when it is painted.
                grvLichDaoTao.FocusedRowHandle = e.RowHandle
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Owner-drawn tooltip that paints only the default background and text. Exceptions propagate
    ''' to the caller.
    ''' </summary>
    Private Sub ttTKB_Draw(sender As Object, e As System.Windows.Forms.DrawToolTipEventArgs) Handles ttTKB.Draw
        Try
            e.DrawBackground()
            e.DrawText()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Hit-tests the pointer, reads the hovered cell's "_hide" companion value and shows the
    ''' matching explanation as the tooltip of grcLichDaoTao. It covers sessions before or after the
    ''' week, another class of the same subject, and shared or specialised subjects within this
    ''' class group. Any other value, a missing companion value or a point outside a column clears
    ''' the tooltip.
    ''' </summary>
    Private Sub grvLichDaoTao_MouseMove(sender As Object, e As MouseEventArgs) Handles grvLichDaoTao.MouseMove
        Try
            Dim view As GridView = TryCast(sender, GridView)
            Dim info As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo = view.CalcHitInfo(New Point(e.X, e.Y))
            If Not IsNothing(info) Then
                If Not IsNothing(info.Column) Then
                    If Not IsNothing(grvLichDaoTao.GetRowCellValue(info.RowHandle, info.Column.FieldName.ToString + "_hide")) Then
                        Dim strVal As String = grvLichDaoTao.GetRowCellValue(info.RowHandle, info.Column.FieldName.ToString + "_hide").ToString
                        If strVal = EnumNConst.eLOAI_TRUNG_SU_KIEN.SU_KIEN_TRUOC.ToString Then
                            Dim sTip As String = "Buổi học ở trước tuần này."
                            ' Each branch reassigns the tooltip only when its text differs from
                            ' the current one, so steady mouse movement over one cell does not
                            ' keep resetting it.
                            If sTip <> ttTKB.GetToolTip(grcLichDaoTao) Then ttTKB.SetToolTip(grcLichDaoTao, sTip)
                        ElseIf strVal = EnumNConst.eLOAI_TRUNG_SU_KIEN.SU_KIEN_SAU.ToString Then
                            Dim sTip As String = "Buổi học ở sau tuần này."
                            If sTip <> ttTKB.GetToolTip(grcLichDaoTao) Then ttTKB.SetToolTip(grcLichDaoTao, sTip)
                        ElseIf strVal = EnumNConst.eLOAI_TRUNG_SU_KIEN.SU_KIEN_CUNG_MON.ToString Then
                            Dim sTip As String = "Lớp tín chỉ khác học của cùng môn."
                            If sTip <> ttTKB.GetToolTip(grcLichDaoTao) Then ttTKB.SetToolTip(grcLichDaoTao, sTip)
                        Else
                            strVal = grvLichDaoTao.GetRowCellValue(info.RowHandle, info.Column.FieldName.ToString + "_hide").ToString
                            If strVal = EnumNConst.eLOAI_TRUNG_SU_KIEN.SU_KIEN_CUNG_NHOM_LOP.ToString Then
                                Dim sTip As String = "Lớp tín chỉ khác của môn chung trong phạm vi của lớp này."
                                If sTip <> ttTKB.GetToolTip(grcLichDaoTao) Then ttTKB.SetToolTip(grcLichDaoTao, sTip)
                            Else
                                strVal = grvLichDaoTao.GetRowCellValue(info.RowHandle, info.Column.FieldName.ToString + "_hide").ToString
                                If strVal = EnumNConst.eLOAI_TRUNG_SU_KIEN.SU_KIEN_CHUNG_CUNG_NHOM_LOP.ToString Then
                                    Dim sTip As String = "Lớp tín chỉ khác của môn chuyên ngành trong phạm vi của lớp này."
                                    If sTip <> ttTKB.GetToolTip(grcLichDaoTao) Then ttTKB.SetToolTip(grcLichDaoTao, sTip)
                                Else
                                    Dim sTip As String = String.Empty
                                    If sTip <> ttTKB.GetToolTip(grcLichDaoTao) Then ttTKB.SetToolTip(grcLichDaoTao, sTip)
                                End If
                            End If
                        End If
                    Else
                        ' The cell has no companion value, so any tooltip left from a previous
                        ' cell is cleared.
                        If String.Empty <> ttTKB.GetToolTip(grcLichDaoTao) Then ttTKB.SetToolTip(grcLichDaoTao, String.Empty)
                    End If
                Else
                    ' The pointer is not over a column, for example on a row indicator or empty
                    ' space, so the tooltip is cleared.
                    If String.Empty <> ttTKB.GetToolTip(grcLichDaoTao) Then ttTKB.SetToolTip(grcLichDaoTao, String.Empty)
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Adds one more unscheduled session for the selected event's credit class. mID must match an
    ''' event in mListSuKien; otherwise FirstOrDefault yields Nothing and the Copy call fails. The
    ''' copy gets Thu and Tiet of -1, isXep False and weeks 0.
    ''' </summary>
    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs)
        If Windows.Forms.DialogResult.Yes = MessageBox.Show("Bạn có muốn tạo thêm buổi học cho lớp tín chỉ này ?", "Lưu ý",
                    MessageBoxButtons.YesNo, MessageBoxIcon.Information) Then
            Dim objSuKienIdx As Su_kienModel
            objSuKienIdx = mListSuKien.Where(Function(x) x.ID = mID).FirstOrDefault
            Dim objCopySuKienBuoiNay As Su_kienModel
            objCopySuKienBuoiNay = objSuKienIdx.Copy
            objCopySuKienBuoiNay.Thu = -1
            objCopySuKienBuoiNay.Tiet = -1
            objCopySuKienBuoiNay.isXep = False
            objCopySuKienBuoiNay.Tu_tuan = 0
            objCopySuKienBuoiNay.Den_tuan = 0

            ' The ID returned by Insert is assigned before the object is added to listSuKien, so
            ' the in-memory entry carries its database key.
            objCopySuKienBuoiNay.ID = mbllThoiKhoaBieu.bllSuKienTinChi.Insert(objCopySuKienBuoiNay)
            mbllThoiKhoaBieu.listSuKien.Add(objCopySuKienBuoiNay)
            LoadLopTinChi()
            LoadLich()
        End If
    End Sub
    ''' <summary>
    ''' Deletes the selected session from the database and the in-memory list without the lock,
    ''' permission or last-session checks that btnXoa_Click applies.
    ''' </summary>
    Private Sub ToolStripButton4_Click(sender As Object, e As EventArgs)
        If Windows.Forms.DialogResult.Yes = MessageBox.Show("Bạn có muốn xóa buổi học cho lớp tín chỉ này ?", "Lưu ý",
                    MessageBoxButtons.YesNo, MessageBoxIcon.Warning) Then
            Dim objSuKienIdx As Su_kienModel
            objSuKienIdx = mListSuKien.Where(Function(x) x.ID = mID).FirstOrDefault
            mbllThoiKhoaBieu.bllSuKienTinChi.Delete(objSuKienIdx)
            mbllThoiKhoaBieu.listSuKien.Remove(objSuKienIdx)
            LoadLopTinChi()
            LoadLich()
        End If
    End Sub

    ''' <summary>
    ''' Books sk into the given day and period, keeping its current room, then saves it with
    ''' mNam_hoc. The grid row shows the day as sk.Thu + 2 and the periods as a 1-based range. For
    ''' example, Thu 0, Tiet 0 and So_tiet 3 display as day 2 with "1-3".
    ''' </summary>
    Private Sub Set_Buoi_hoc(sk As Su_kienModel, Thu As Integer, Tiet As Integer)
        Dim buoi_hoc As New Buoi_hoc(Thu, Tiet, sk.ID_phong, 0)
        mbllThoiKhoaBieu.Book(sk, buoi_hoc)
        mbllThoiKhoaBieu.bllSuKienTinChi.Update(sk, mNam_hoc)
        ' The focused grvSuKien row is captured before LoadLich and restored afterwards, so the
        ' user stays on the edited session.
        Dim RowIdx As Integer = grvSuKien.FocusedRowHandle
        grvSuKien.SetFocusedRowCellValue("Thu", sk.Thu + 2)
        grvSuKien.SetFocusedRowCellValue("Tiet", (sk.Tiet + 1).ToString & "-" & (sk.Tiet + sk.So_tiet).ToString)
        LoadLich()
        mID = sk.ID
        grvSuKien.FocusedRowHandle = RowIdx
    End Sub
    ''' <summary>
    ''' Changes a session's room. It is refused while the schedule is locked. The room is written to
    ''' the model, recomputed with SetLichHoc, mirrored into grvSuKien row rowIdx and persisted with
    ''' Update_PhongHoc. The room's schedule is then reloaded for the week chosen in cmbTuanHienTai.
    ''' </summary>
    Private Sub Set_phong_hoc(objSuKienIdx As Su_kienModel, ID_phong As Integer, So_phong As String, rowIdx As Integer)
        If Me.Locked Then
            mdlMsg.Thongbao("Lịch học đã bị khóa, bạn chỉ có thể xếp giáo viên. Vui lòng mở khóa để có thể thay đổi lịch học.",
                vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
            Return
        End If
        objSuKienIdx.ID_phong = ID_phong
        objSuKienIdx.So_phong = So_phong
        objSuKienIdx.SetLichHoc()
        grvSuKien.SetRowCellValue(rowIdx, "So_phong", So_phong)
        grvSuKien.SetRowCellValue(rowIdx, "ID_phong", ID_phong)
        mID = objSuKienIdx.ID
        mbllThoiKhoaBieu.bllSuKienTinChi.Update_PhongHoc(objSuKienIdx)
        LoadLich()
        LoadLichPhongHoc(GetTuanThuByID_kh(CInt(cmbTuanHienTai.SelectedValue)), objSuKienIdx.ID_phong)
    End Sub

    ''' <summary>
    ''' Assigns a teacher. It has no Locked check, which matches the lock message saying teachers
    ''' can still be assigned. Update_GiaoVien saves the teacher. UpdateKhauBai runs as well only
    ''' when chkChoPhepThayDoiKhauBai is checked. Afterwards the teacher's schedule for the selected
    ''' week is reloaded.
    ''' </summary>
    Private Sub Set_giao_vien(objSuKienIdx As Su_kienModel, ID_cb As String, Ho_ten As String, Ma_cb As String, rowIdx As Integer)
        Dim objLopTinChiIdx As LopTinChiModel = mListLopTinChi.Where(Function(x) x.ID = objSuKienIdx.ID_lop_tc).FirstOrDefault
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
        LoadLichGiaoVien(GetTuanThuByID_kh(CInt(cmbTuanHienTai.SelectedValue)), objSuKienIdx.ID_cb)
    End Sub

    Private Sub btnChonLop_Click(sender As Object, e As EventArgs)

    End Sub


    ''' <summary>
    ''' Refits the column widths whenever new data is bound. Layout errors are ignored.
    ''' </summary>
    Private Sub grvSuKien_DataSourceChanged(sender As Object, e As EventArgs) Handles grvSuKien.DataSourceChanged
        Try
            grvSuKien.BestFitColumns()
            colTenLop.BestFit()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Merges vertically adjacent cells only when both the cell value and the value of the field
    ''' named in the column's Tag match. For example, two rows with the same Ten_mon but different
    ''' Ma_mon stay separate. Eligible columns always set Handled, so the grid's default merge never
    ''' decides them. Hidden columns and columns with AllowMerge False return early and keep the
    ''' default behaviour.
    ''' </summary>
    Private Sub grvSuKien_CellMerge(sender As Object, e As DevExpress.XtraGrid.Views.Grid.CellMergeEventArgs) Handles grvSuKien.CellMerge

        Dim vw As GridView = CType(sender, GridView)

        If vw Is Nothing Then Return

        If (e.Column.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.False) Or Not e.Column.Visible Then Return

        Dim Ten_mon1 As String = Convert.ToString(vw.GetRowCellValue(e.RowHandle1, e.Column))

        ' Tag must hold a field name. With Tag Nothing, the ToString call throws, because this
        ' handler has no Try.
        Dim Ma_mon1 As String = Convert.ToString(vw.GetRowCellValue(e.RowHandle1, e.Column.Tag.ToString))

        Dim Ten_mon2 As String = Convert.ToString(vw.GetRowCellValue(e.RowHandle2, e.Column))

        Dim Ma_mon2 As String = Convert.ToString(vw.GetRowCellValue(e.RowHandle2, e.Column.Tag.ToString))

        If (Ma_mon1 = Ma_mon2) And (Ten_mon1 = Ten_mon2) Then

            e.Merge = True

            e.Handled = True

        Else

            e.Merge = False

            e.Handled = True

        End If

    End Sub

    Private Sub grvTKB_DataSourceChanged(sender As Object, e As EventArgs) Handles grvTKB.DataSourceChanged
        Try
            grvTKB.BestFitColumns()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Toggling the checkbox reloads the focused session's teacher schedule for the selected week.
    ''' If no row is focused it does nothing, and conversion errors, such as an empty ID_cb, are
    ''' swallowed.
    ''' </summary>
    Private Sub ckGiaoVienBoMon_CheckedChanged(sender As Object, e As EventArgs) Handles ckGiaoVienBoMon.CheckedChanged
        Try
            If IsNothing(grvSuKien.GetFocusedDataRow) Then Return
            Dim strID_giao_vien As String = CStr(grvSuKien.GetFocusedDataRow("ID_cb"))

            LoadLichGiaoVien(GetTuanThuByID_kh(CInt(cmbTuanHienTai.SelectedValue)), strID_giao_vien)
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Adds a session after checking the lock and the Them permission, then asking for
    ''' confirmation. Unlike ToolStripButton3_Click, the copy keeps the source's week range and
    ''' ID_co_so. It is inserted, has its weeks converted in the database, is added to listSuKien
    ''' and counted through UpdateTietDaXep before the grids reload.
    ''' </summary>
    Private Sub btnThem_Click(sender As Object, e As EventArgs) Handles btnThem.Click
        If Me.Locked Then
            mdlMsg.Thongbao("Lịch học đã bị khóa, bạn chỉ có thể xếp giáo viên. Vui lòng mở khóa để có thể thay đổi lịch học.",
                vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
            Return
        End If
        If mQuyen.Them = False Then
            mdlMsg.Thongbao("Bạn chưa được phân quyền chức năng này", vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
            Exit Sub
        End If
        If Windows.Forms.DialogResult.Yes = MessageBox.Show("Bạn có muốn tạo thêm buổi học cho lớp tín chỉ này ?", "Lưu ý",
                    MessageBoxButtons.YesNo, MessageBoxIcon.Information) Then
            Dim objSuKienIdx As Su_kienModel
            objSuKienIdx = mListSuKien.Where(Function(x) x.ID = mID).FirstOrDefault
            Dim objListSuKienBuoiNay As List(Of Su_kienModel)
            ' Sessions of the same credit class are counted in mListSuKien, the form's list,
            ' before the insert.
            objListSuKienBuoiNay = mListSuKien.Where(Function(x) x.ID_lop_tc = objSuKienIdx.ID_lop_tc).ToList
            Dim objCopySuKienBuoiNay As Su_kienModel
            objCopySuKienBuoiNay = objSuKienIdx.Copy
            ' Buoi_so follows the class's session count before the insert. Example: with 3 existing
            ' sessions the new one gets 4.
            objCopySuKienBuoiNay.Buoi_so = objListSuKienBuoiNay.Count + 1
            objCopySuKienBuoiNay.Thu = -1
            objCopySuKienBuoiNay.Tiet = -1
            objCopySuKienBuoiNay.isXep = False
            objCopySuKienBuoiNay.Tu_tuan = objSuKienIdx.Tu_tuan
            objCopySuKienBuoiNay.Den_tuan = objSuKienIdx.Den_tuan
            objCopySuKienBuoiNay.ID_co_so = objSuKienIdx.ID_co_so
            ' The new ID must be set before ConvertToTuanInDB, which receives this object.
            objCopySuKienBuoiNay.ID = mbllThoiKhoaBieu.bllSuKienTinChi.Insert(objCopySuKienBuoiNay)
            mbllThoiKhoaBieu.bllSuKienTinChi.ConvertToTuanInDB(objCopySuKienBuoiNay)
            mbllThoiKhoaBieu.listSuKien.Add(objCopySuKienBuoiNay)
            UpdateTietDaXep(objCopySuKienBuoiNay)
            LoadLopTinChi()
            LoadLich()
        End If

    End Sub

    ''' <summary>
    ''' Deletes the selected session after checking the lock, the Xoa permission and a confirmation.
    ''' The count of the class's sessions comes from bllSuKienTinChi.GetListSuKien, not mListSuKien.
    ''' Deletion only happens when more than one exists, so a class always keeps at least one
    ''' session. For example, with NumBuoi = 1 the user just gets a message.
    ''' </summary>
    Private Sub btnXoa_Click(sender As Object, e As EventArgs) Handles btnXoa.Click
        If Me.Locked Then
            mdlMsg.Thongbao("Lịch học đã bị khóa, bạn chỉ có thể xếp giáo viên. Vui lòng mở khóa để có thể thay đổi lịch học.",
                vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
            Return
        End If
        If mQuyen.Xoa = False Then
            mdlMsg.Thongbao("Bạn chưa được phân quyền chức năng này", vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
            Exit Sub
        End If
        If Windows.Forms.DialogResult.Yes = MessageBox.Show("Bạn có muốn xóa buổi học cho lớp tín chỉ này ?", "Lưu ý",
                   MessageBoxButtons.YesNo, MessageBoxIcon.Warning) Then
            Dim objSuKienIdx As Su_kienModel
            objSuKienIdx = mListSuKien.Where(Function(x) x.ID = mID).FirstOrDefault
            Dim IDLTCIdx As Integer = objSuKienIdx.ID_lop_tc
            Dim NumBuoi As Integer = mbllThoiKhoaBieu.bllSuKienTinChi.GetListSuKien.Where(Function(x) x.ID_lop_tc = IDLTCIdx).Count
            If NumBuoi > 1 Then
                mbllThoiKhoaBieu.bllSuKienTinChi.Delete(objSuKienIdx)
                mbllThoiKhoaBieu.listSuKien.Remove(objSuKienIdx)
                mbllThoiKhoaBieu.listSuKien.Remove(objSuKienIdx)
                LoadLopTinChi()
                LoadLich()
                ' The log entry uses code 70102 and type Xoa. It reads ID_lop_tc from the removed
                ' object, which is still held in memory.
                mdlCommon.SaveLog(70102, mdlEnumNConst.LoaiSuKien.Xoa, mdlCommon.gobjUser.UserName & " xóa sự kiện lớp ID_lop_tc " & objSuKienIdx.ID_lop_tc)
            Else
                MessageBox.Show("Bạn không thể xóa hết buổi học của lớp này.")
            End If

        End If
    End Sub

End Class
