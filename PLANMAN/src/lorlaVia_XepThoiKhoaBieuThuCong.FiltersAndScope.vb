' Handlers for a manual timetabling form keep a set of filter fields (campus, system, faculty,
' cohort, major and a class list) in step with their lookup editors. Changing a higher-level
' filter resets the fields below it, refills the dependent lookups and the class lookup, and then
' calls LoadLopTinChi so the credit-class list follows the new filters. AddPhamvi turns those same
' fields into a row filter over dtLopHanhChinh, and its result, dsID_lop_pham_vi, is what
' IsContainPhamVi tests while the scope checkbox is on. Grid styling handlers shade schedule
' cells, and a context-menu action on the event grid splits one session into two week ranges and
' saves both.
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Views.Grid
Imports ESS.Bussines
Partial Public Class lorlaVia_XepThoiKhoaBieuThuCong
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Clears the class list to "-1", which AddPhamvi treats as no class condition. A non-numeric
    ''' EditValue, such as a cleared editor, leaves mID_co_so at 0, and AddPhamvi reads 0 as no
    ''' campus filter.
    ''' </summary>
    Private Sub luID_co_so_EditValueChanged(sender As Object, e As EventArgs) Handles luID_co_so.EditValueChanged
        Try
            mID_co_so = 0
            mID_lops = "-1"
            If IsNumeric(luID_co_so.EditValue) Then
                mID_co_so = luID_co_so.EditValue
            End If
            ' The campus is passed together with the other filters already chosen.
            FillLockUpEditLopTKB(luLop, mID_he, mID_khoa, mKhoa_hoc, mID_chuyen_nganh, mID_co_so, Hoc_ky, Nam_hoc)
            ' Reloading after the class lookup is refilled makes the credit-class list reflect the
            ' new campus together with the filters already set.
            LoadLopTinChi()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' System is the top of the cascade, so faculty, cohort and major are all reset to 0. Their
    ''' lookups are refilled for the new system with 0 for the lower levels, so a faculty chosen
    ''' under another system cannot stay selected. When the value is not numeric, those lookups are
    ''' not refilled, but the fields still stay 0.
    ''' </summary>
    Private Sub luID_he_EditValueChanged(sender As Object, e As EventArgs) Handles luID_he.EditValueChanged
        Try
            mID_he = 0
            mID_khoa = 0
            mKhoa_hoc = 0
            mID_chuyen_nganh = 0
            mID_lops = "-1"
            If IsNumeric(luID_he.EditValue) Then
                mID_he = luID_he.EditValue
                FillLuKhoa(luID_khoa, mID_he, 0)
                FillLuKhoahoc(luKhoa_hoc, mID_he, 0)
                FillLuChuyenNganh(luID_chuyen_nganh, mID_he, 0, 0)
            End If
            ' Literal zeros stand for faculty, cohort and major, which were just reset; campus is
            ' kept across the system change.
            FillLockUpEditLopTKB(luLop, mID_he, 0, 0, 0, mID_co_so, Hoc_ky, Nam_hoc)
            LoadLopTinChi()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' A faculty change resets cohort and major and refills both lookups under the current system
    ''' and the new faculty. Campus and system are kept.
    ''' </summary>
    Private Sub luID_khoa_EditValueChanged(sender As Object, e As EventArgs) Handles luID_khoa.EditValueChanged
        Try
            mID_khoa = 0
            mKhoa_hoc = 0
            mID_chuyen_nganh = 0
            mID_lops = "-1"
            If IsNumeric(luID_khoa.EditValue) Then
                mID_khoa = luID_khoa.EditValue
                FillLuKhoahoc(luKhoa_hoc, mID_he, mID_khoa)
                FillLuChuyenNganh(luID_chuyen_nganh, mID_he, mID_khoa, 0)
            End If
            FillLockUpEditLopTKB(luLop, mID_he, mID_khoa, 0, 0, mID_co_so, Hoc_ky, Nam_hoc)
            LoadLopTinChi()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' The subject-faculty filter touches no filter field and no class lookup; it only triggers a
    ''' reload of the credit classes.
    ''' </summary>
    Private Sub luID_khoa_mon_EditValueChanged(sender As Object, e As EventArgs) Handles luID_khoa_mon.EditValueChanged
        Try
            LoadLopTinChi()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' A major change resets the cohort but keeps the faculty. The cohort lookup is refilled from
    ''' system and faculty only, because the major is not passed to FillLuKhoahoc.
    ''' </summary>
    Private Sub luID_chuyen_nganh_EditValueChanged(sender As Object, e As EventArgs) Handles luID_chuyen_nganh.EditValueChanged
        Try
            mID_chuyen_nganh = 0
            mKhoa_hoc = 0
            mID_lops = "-1"
            If IsNumeric(luID_chuyen_nganh.EditValue) Then
                mID_chuyen_nganh = luID_chuyen_nganh.EditValue
                FillLuKhoahoc(luKhoa_hoc, mID_he, mID_khoa)
            End If
            FillLockUpEditLopTKB(luLop, mID_he, mID_khoa, 0, mID_chuyen_nganh, mID_co_so, Hoc_ky, Nam_hoc)
            LoadLopTinChi()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Cohort is the lowest level of the chain, so only it and the class list are reset. The class
    ''' lookup is then filled with every current field.
    ''' </summary>
    Private Sub luKhoa_hoc_EditValueChanged(sender As Object, e As EventArgs) Handles luKhoa_hoc.EditValueChanged
        Try
            mKhoa_hoc = 0
            mID_lops = "-1"
            If IsNumeric(luKhoa_hoc.EditValue) Then
                mKhoa_hoc = luKhoa_hoc.EditValue
            End If
            FillLockUpEditLopTKB(luLop, mID_he, mID_khoa, mKhoa_hoc, mID_chuyen_nganh, mID_co_so, Hoc_ky, Nam_hoc)
            LoadLopTinChi()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' The editor's value is stored as is and later inserted by AddPhamvi inside "ID_lop IN (...)",
    ''' so it must be a comma-separated list of IDs. Any exception here is swallowed without a
    ''' message.
    ''' </summary>
    Private Sub TokenEdit1_EditValueChanged(sender As Object, e As EventArgs)
        Try
            mID_lops = CStr(CType(sender, DevExpress.XtraEditors.BaseEdit).EditValue)
            LoadLopTinChi()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Tells whether any of the given class IDs lies in the current scope. If the scope was never
    ''' built, or the checkbox is off, every list passes. The IDs are compared as strings because
    ''' dsID_lop_pham_vi comes from Split. Example: scope {"12","15"} and list {7,15} gives True; an
    ''' empty list with scope on gives False.
    ''' </summary>
    Private Function IsContainPhamVi(listID_lop As List(Of Integer)) As Boolean
        If IsNothing(dsID_lop_pham_vi) Then
            Return True
        End If
        If ckPhamVi.Checked = False Then
            Return True
        End If
        For Each iID_lop As Integer In listID_lop
            If dsID_lop_pham_vi.Contains(CStr(iID_lop)) Then
                Return True
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' Tells whether the current user may handle subject ID_mon. A user with faculty 0 or
    ''' department 0 passes at once. Next, a row for the subject in the user's dtPhamViMonDay
    ''' passes. Otherwise the subject's faculty and department from mdtMon must both appear, as
    ''' exact strings, in the comma-separated ID_khoas and ID_bms. Example: ID_khoas "3,5", ID_bms
    ''' "9", subject faculty 5 and department 9 gives True; department 8 gives False. A subject
    ''' missing from mdtMon passes.
    ''' </summary>
    Private Function IsKhoaBoMon(ID_mon As Integer) As Boolean
        Dim strID_bm As String = ID_bms
        Dim strID_khoa As String = ID_khoas
        Dim IsXacNhanGuiTKB As Boolean = False
        If gobjUser.ID_khoa = 0 Or gobjUser.ID_Bomon = 0 Then
            Return True
        End If
        If Not IsNothing(gobjUser.dtPhamViMonDay) Then
            If gobjUser.dtPhamViMonDay.Select(String.Format("ID_mon = {0}", ID_mon)).Length > 0 Then
                Return True
            End If
        End If
        Dim lstMon As DataRow() = mdtMon.Select("ID_mon='" & ID_mon & "'")
        If lstMon.Length > 0 Then
            Dim strID_khoa_Mon As String = lstMon(0)("ID_khoa").ToString
            Dim strID_bm_Mon As String = lstMon(0)("ID_bm").ToString
            If Not ID_khoas.Split(","c).Contains(strID_khoa_Mon) Then
                Return False
            End If
            If Not ID_bms.Split(","c).Contains(strID_bm_Mon) Then
                Return False
            End If
        End If
        Return True
    End Function
    ''' <summary>
    ''' Builds the scope list from the filter fields. The filter starts as "1=1" so each active
    ''' condition can be appended with " AND". A field at 0 adds nothing. Example: campus 2, system
    ''' 1, rest 0 gives "1=1 AND ID_co_so=2 AND ID_he=1". When dtLopHanhChinh is not loaded, the
    ''' method exits and leaves the previous scope in place.
    ''' </summary>
    Private Sub AddPhamvi()
        If IsNothing(dtLopHanhChinh) Then
            Exit Sub
        End If
        Dim strFiler As String = "1=1"
        If mID_co_so <> 0 Then
            strFiler += " AND ID_co_so=" & mID_co_so
        End If
        If mID_he <> 0 Then
            strFiler += " AND ID_he=" & mID_he
        End If
        If mID_khoa <> 0 Then
            strFiler += " AND ID_khoa=" & mID_khoa
        End If
        If mKhoa_hoc <> 0 Then
            strFiler += " AND Khoa_hoc=" & mKhoa_hoc
        End If
        If mID_chuyen_nganh <> 0 Then
            strFiler += " AND ID_chuyen_nganh=" & mID_chuyen_nganh
        End If
        If mID_lops IsNot Nothing And mID_lops <> "" And mID_lops <> "-1" Then
            strFiler += " AND ID_lop IN (" & mID_lops & ")"
        End If
        ' The filter is set on a copy's view, so the shared table's own DefaultView filter is left
        ' unchanged.
        Dim dtFilter As DataView = dtLopHanhChinh.Copy.DefaultView
        dtFilter.RowFilter = strFiler
        Dim strIDs As String = ""
        For i As Integer = 0 To dtFilter.Count - 1
            strIDs += dtFilter(i)("ID_lop").ToString & ","
        Next
        ' Drops the trailing comma. When no rows match, strIDs stays "" and Split yields a single
        ' empty string, so IsContainPhamVi then matches no class at all.
        If strIDs.Length > 1 Then
            strIDs = strIDs.Substring(0, strIDs.Length - 1)
        End If
        dsID_lop_pham_vi = strIDs.Split(","c)
    End Sub
    ''' <summary>
    ''' Reloads the credit classes first, then enables or disables the filter editors to match the
    ''' checkbox.
    ''' </summary>
    Private Sub ckPhamVi_CheckedChanged(sender As Object, e As EventArgs) Handles ckPhamVi.CheckedChanged
        Try
            LoadLopTinChi()
            SetEnabledPhamVi()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' The filter editors are usable only while scope is on, since IsContainPhamVi ignores the
    ''' scope when the box is unchecked.
    ''' </summary>
    Private Sub SetEnabledPhamVi()
        Try
            luID_co_so.Enabled = ckPhamVi.Checked
            luID_he.Enabled = ckPhamVi.Checked
            luID_khoa.Enabled = ckPhamVi.Checked
            luID_chuyen_nganh.Enabled = ckPhamVi.Checked
            luKhoa_hoc.Enabled = ckPhamVi.Checked
            luLop.Enabled = ckPhamVi.Checked
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Does nothing unless the switch tsKiemTraPhongTheoSuKienDangChon is on. Then it shades
    ''' visible columns whose field name contains "T." whenever the cell shows any text.
    ''' </summary>
    Private Sub grvPhongHoc_RowCellStyle(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellStyleEventArgs)
        Try
            If tsKiemTraPhongTheoSuKienDangChon.Checked = False Then
                Return
            End If
            Dim gridView As GridView = CType(sender, GridView)
            If e.Column.Visible = True And e.Column.FieldName.Contains("T.") = True Then
                Dim strValue As String = gridView.GetRowCellDisplayText(e.RowHandle, gridView.Columns(e.Column.FieldName.ToString))
                If strValue <> String.Empty Then
                    e.Appearance.BackColor = Color.LightGray
                    e.Appearance.BackColor2 = Color.LightGray
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Shades a row when its Tiet is above mTietCuoiSang+1 and at most mTietCuoiChieu+1. The
    ''' IsNumeric check lets the string convert to a number for the comparison. Example: with 5 and
    ''' 10, Tiet 7 to 11 are shaded and 6 is not.
    ''' </summary>
    Private Sub grvLichBanCua1Phong_RowCellStyle(sender As Object, e As RowCellStyleEventArgs) Handles grvLichBanCua1Phong.RowCellStyle
        Try
            Dim gridView As GridView = CType(sender, GridView)
            If IsNothing(gridView.DataSource) Then
                Return
            End If
            If IsNothing(gridView.GetRowCellValue(e.RowHandle, "Tiet")) Then
                Return
            End If
            Dim strTiet As String = gridView.GetRowCellValue(e.RowHandle, "Tiet").ToString
            If IsNumeric(strTiet) Then
                If strTiet > mTietCuoiSang + 1 And strTiet <= mTietCuoiChieu + 1 Then
                    e.Appearance.BackColor = Color.LightGray
                    e.Appearance.BackColor2 = Color.LightGray
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Uses the same period-shading rule as grvLichBanCua1Phong, applied to the single-teacher
    ''' schedule grid.
    ''' </summary>
    Private Sub grvLichMotGiaoVien_RowCellStyle(sender As Object, e As RowCellStyleEventArgs) Handles grvLichMotGiaoVien.RowCellStyle
        Try
            Dim gridView As GridView = CType(sender, GridView)
            If IsNothing(gridView.DataSource) Then
                Return
            End If
            If IsNothing(gridView.GetRowCellValue(e.RowHandle, "Tiet")) Then
                Return
            End If
            Dim strTiet As String = gridView.GetRowCellValue(e.RowHandle, "Tiet").ToString
            If IsNumeric(strTiet) Then
                If strTiet > mTietCuoiSang + 1 And strTiet <= mTietCuoiChieu + 1 Then
                    e.Appearance.BackColor = Color.LightGray
                    e.Appearance.BackColor2 = Color.LightGray
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Asks the business layer for a free room for the session with ID mID, using its day, period,
    ''' length and the current week range. It passes the rooms suggested so far, then appends the
    ''' new room to mListID_phong_goiY, so that list grows with each click. The returned room's
    ''' schedule is then loaded.
    ''' </summary>
    Private Sub btnNext_Click(sender As Object, e As EventArgs)
        Try
            Dim CurrentID_Session As Integer = grvSuKien.GetFocusedDataRow().Item("ID")
            Dim objSuKien As Su_kienModel = mListSuKien.Where(Function(x) x.ID = mID).FirstOrDefault
            Dim iplt As Integer = 0
            iplt = mbllThoiKhoaBieu.TimPhongTrong(objSuKien.Thu, objSuKien.Tiet, objSuKien.So_tiet, mTu_tuan, mDen_tuan, "", mListID_phong_goiY)
            mListID_phong_goiY.Add(iplt)
            LoadLichPhongHoc(0, iplt)
        Catch ex As Exception
        End Try

    End Sub

    Private Sub btnAuto_Click(sender As Object, e As EventArgs)
        Try
            For Each sID_lop As String In dsID_lop_pham_vi
                Dim lstSuKienOfLop As List(Of Su_kienModel) = mListSuKien.Where(Function(x) x.ID_lop = sID_lop).ToList
            Next
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Expands every group after grouping; together with the refused collapse below, event groups
    ''' stay open.
    ''' </summary>
    Private Sub grvSuKien_EndGrouping(sender As Object, e As EventArgs) Handles grvSuKien.EndGrouping
        Try
            CType(sender, GridView).ExpandAllGroups()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub grvSuKien_GroupRowCollapsing(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs) Handles grvSuKien.GroupRowCollapsing
        Try
            e.Allow = False
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Opens the subject allocation dialog for the focused event, found in mListSuKien by its ID.
    ''' When no event matches, nothing happens.
    ''' </summary>
    Private Sub RepositoryItemButtonEdit1_Click(sender As Object, e As EventArgs) Handles RepositoryItemButtonEdit1.Click
        Try
            Dim ID_lop_hoc As Integer = grvSuKien.GetFocusedRowCellValue("ID")
            Dim objSuKien As Su_kienModel = mListSuKien.Where(Function(x) x.ID = ID_lop_hoc).FirstOrDefault
            If Not IsNothing(objSuKien) Then
                Dim frm As New frmLichPhanBoMonHoc(objSuKien.Ten_mon, objSuKien.ID_mon, mKy_dang_ky, objSuKien.Tu_tuan)
                frm.ShowDialog()
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the allocation form modally with the whole event list and the current week range.
    ''' </summary>
    Private Sub btnPhanBo_Click(sender As Object, e As EventArgs)
        Dim frm As New frmPhanBo(mListSuKien, mTu_tuan, mDen_tuan)
        frm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Right-click shows the event context menu at the cursor only for a real data row. A missing
    ''' row or the new-item row returns early, and a negative handle, such as a group row, hides the
    ''' menu.
    ''' </summary>
    Private Sub grvSuKien_MouseUp_1(sender As Object, e As MouseEventArgs) Handles grvSuKien.MouseUp
        Try
            If e.Button = System.Windows.Forms.MouseButtons.Right Then
                Dim rowhandlue As Integer = grvSuKien.FocusedRowHandle
                Dim row As DataRowView = grvSuKien.GetFocusedRow()
                If row Is Nothing OrElse row.IsNew Then
                    Return
                End If

                If rowhandlue >= 0 Then
                    MenuKhuVucDanhSachSuKien.ShowPopup(BarManager1, New Point(MousePosition.X, MousePosition.Y))
                Else
                    MenuKhuVucDanhSachSuKien.HidePopup()
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Splits one session into two consecutive week ranges. It checks the lock and the edit
    ''' permission first, then needs both week fields to be filled. Example: a session spanning
    ''' weeks 1 to 10 and cut at 4 keeps weeks 1 to 4, and a new copy covers weeks 5 to 10.
    ''' </summary>
    Private Sub btnMnNgatSuKien_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnMnNgatSuKien.ItemClick
        Try
            If Locked Then
                Thongbao("Lịch học đã bị khóa, bạn chỉ có thể xếp giáo viên. Vui lòng mở khóa để có thể thay đổi lịch học.", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Return
            End If
            If mQuyen.Sua = False Then
                Thongbao("Bạn chưa được phân quyền chức năng này", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            Dim strTu_tuan As String = grvSuKien.GetFocusedDataRow.Item("Tu_tuan").ToString
            Dim strDen_tuan As String = grvSuKien.GetFocusedDataRow.Item("Den_tuan").ToString

            If strTu_tuan <> "" And strDen_tuan <> "" Then

                Dim iTu_tuan As Integer = grvSuKien.GetFocusedDataRow.Item("Tu_tuan")
                Dim iDen_tuan As Integer = grvSuKien.GetFocusedDataRow.Item("Den_tuan")

                ' A span of one week or less cannot be split. Example: weeks 3 to 4 are rejected,
                ' while weeks 3 to 5 allow a cut at 3 or 4.
                If iDen_tuan - iTu_tuan <= 1 Then
                    Thongbao("Sự kiện này quá ngắn để ngắt, bạn có thể sử dụng chức năng sao chép", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    Exit Sub
                End If

                If DialogResult.Yes = MessageBox.Show("Bạn có muốn ngắt tiến độ buổi học cho lớp tín chỉ này ?", "Lưu ý", MessageBoxButtons.YesNo, MessageBoxIcon.Information) Then
                    ' InputBox returns an empty string on Cancel. That is not numeric, so
                    ' cancelling shows the "must be a number" message.
                    Dim strTuanCat As String = InputBox("Nhập tuần muốn ngắt", "Nhập")
                    If IsNumeric(strTuanCat) Then
                        Dim tuanCat As Integer = CInt(strTuanCat)
                        ' The cut week may be any week from the start up to, but not including, the end.
                        If tuanCat < iTu_tuan OrElse tuanCat >= iDen_tuan Then
                            Thongbao("Tuần nhập phải lớn hơn hoặc bằng tuần bắt đầu và nhỏ hơn tuần kết thúc", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                        Else
                            ' The session edited here is looked up by mID, not by the focused row.
                            ' It is shortened and saved before the second part is inserted. If the
                            ' insert throws, the error message is shown and the
                            ' shortened original stays saved.
                            Dim mdlTimKiem As Su_kienModel = mListSuKien.Where(Function(x) x.ID = mID).FirstOrDefault
                            mdlTimKiem.Den_tuan = tuanCat
                            mdlTimKiem.Den_tuan_trong_dot = tuanCat
                            mbllThoiKhoaBieu.bllSuKienTinChi.Update(mdlTimKiem, mNam_hoc)
                            mbllThoiKhoaBieu.bllSuKienTinChi.ConvertToTuanInDB(mdlTimKiem)
                            Dim listAll As List(Of Su_kienModel) = mListSuKien.Where(Function(x) x.ID_lop_tc = mdlTimKiem.ID_lop_tc).ToList
                            Dim updateObj As Su_kienModel = mdlTimKiem.Copy
                            ' The new session number is one more than the count of sessions in
                            ' mListSuKien for the same class as the original.
                            updateObj.Buoi_so = listAll.Count + 1
                            updateObj.Thu = mdlTimKiem.Thu
                            updateObj.Tiet = mdlTimKiem.Tiet
                            updateObj.isXep = True
                            updateObj.Tu_tuan = tuanCat + 1
                            updateObj.Tu_tuan_trong_dot = tuanCat + 1
                            updateObj.Den_tuan = iDen_tuan
                            updateObj.Den_tuan_trong_dot = iDen_tuan
                            updateObj.ID_phong = mdlTimKiem.ID_phong
                            updateObj.So_phong = mdlTimKiem.So_phong
                            updateObj.ID_cb = mdlTimKiem.ID_cb
                            updateObj.Ma_cb = mdlTimKiem.Ma_cb
                            updateObj.Ho_ten = mdlTimKiem.Ho_ten
                            updateObj.ID_co_so = mdlTimKiem.ID_co_so
                            ' The ID returned by Insert becomes the copy's ID before the copy is
                            ' added to the business layer's listSuKien. Both views are then
                            ' reloaded so they show the split.
                            updateObj.ID = mbllThoiKhoaBieu.bllSuKienTinChi.Insert(updateObj)
                            mbllThoiKhoaBieu.bllSuKienTinChi.ConvertToTuanInDB(updateObj)

                            mbllThoiKhoaBieu.listSuKien.Add(updateObj)
                            LoadLopTinChi()
                            LoadLich()
                        End If
                    Else
                        Thongbao("Tuần phải là số", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                        Exit Sub
                    End If
                End If
            End If

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

End Class
