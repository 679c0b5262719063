' Handles the cascading lookup filters that narrow the class list, the scope check that decides
' which classes pass, styling and grouping for the event and schedule grids, and an undo/redo pair
' over recorded edits. Each lookup handler stores its value in a form field, refills the lookups
' below it, resets their fields to 0, sets mID_lops to "-1" and calls LoadLopTinChi. AddPhamvi
' turns those fields into the string array dsID_lop_pham_vi, which IsContainPhamVi tests when
' ckPhamVi is checked. Undo and Redo move entries between mListSuKienThayDoi and
' mListSuKienReThayDoi, writing through mbllThoiKhoaBieu and patching both the grid's DataView and
' mListSuKien so the two stay in step.
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class lorlaVia_XemVaXepThoiKhoaBieuTheoPhong
    Inherits System.Windows.Forms.Form


#Region "4. Serise sự kiện binding"
    Private Sub luID_co_so_EditValueChanged(sender As System.Object, e As System.EventArgs) Handles luID_co_so.EditValueChanged
        Try
            ' Non-numeric values, such as an emptied lookup, are ignored, so the field keeps its
            ' previous value.
            If IsNumeric(luID_co_so.EditValue) Then
                mID_co_so = luID_co_so.EditValue
                ' The class lookup is refilled using only the campus and term, with every other
                ' level passed as 0, while the other filter fields keep their values.
                Call FillLockUpEditLopTKB(luLop, 0, 0, 0, 0, mID_co_so, Hoc_ky, Nam_hoc)
                ' "-1" marks that no classes are picked; AddPhamvi then adds no ID_lop clause.
                mID_lops = "-1"
                Call LoadLopTinChi()
            End If
        Catch ex As Exception
            Call Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub

    Private Sub luID_he_EditValueChanged(sender As System.Object, e As System.EventArgs) Handles luID_he.EditValueChanged
        Try
            If IsNumeric(luID_he.EditValue) Then
                mID_he = luID_he.EditValue
                ' Lower levels are refilled first and their fields zeroed afterwards, so a stale
                ' faculty, cohort or major cannot narrow the new class list.
                Call FillLuKhoa(luID_khoa, mID_he, 0)
                mID_khoa = 0
                Call FillLuKhoahoc(luKhoa_hoc, mID_he, 0)
                mKhoa_hoc = 0
                Call FillLuChuyenNganh(luID_chuyen_nganh, mID_he, 0, 0)
                mID_chuyen_nganh = 0
                Call FillLockUpEditLopTKB(luLop, mID_he, 0, 0, 0, mID_co_so, Hoc_ky, Nam_hoc)
                mID_lops = "-1"
                Call LoadLopTinChi()
            End If

        Catch ex As Exception
            Call Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub luID_khoa_EditValueChanged(sender As System.Object, e As System.EventArgs) Handles luID_khoa.EditValueChanged
        Try
            If IsNumeric(luID_khoa.EditValue) Then
                mID_khoa = luID_khoa.EditValue
                ' The major lookup depends on luID_he and luID_khoa, so a faculty change refills
                ' both it and the cohort lookup.
                Call FillLuKhoahoc(luKhoa_hoc, mID_he, mID_khoa)
                mKhoa_hoc = 0
                Call FillLuChuyenNganh(luID_chuyen_nganh, mID_he, mID_khoa, 0)
                mID_chuyen_nganh = 0
                Call FillLockUpEditLopTKB(luLop, mID_he, mID_khoa, 0, 0, mID_co_so, Hoc_ky, Nam_hoc)
                mID_lops = "-1"
                Call LoadLopTinChi()
            End If
        Catch ex As Exception
            Call Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub luID_chuyen_nganh_EditValueChanged(sender As System.Object, e As System.EventArgs) Handles luID_chuyen_nganh.EditValueChanged
        Try
            If IsNumeric(luID_chuyen_nganh.EditValue) Then
                mID_chuyen_nganh = luID_chuyen_nganh.EditValue
                ' Changing the major refills only the cohort lookup; the faculty and system
                ' choices are kept.
                Call FillLuKhoahoc(luKhoa_hoc, mID_he, mID_khoa)
                mKhoa_hoc = 0
                Call FillLockUpEditLopTKB(luLop, mID_he, mID_khoa, 0, mID_chuyen_nganh, mID_co_so, Hoc_ky, Nam_hoc)
                mID_lops = "-1"
                Call LoadLopTinChi()
            End If
        Catch ex As Exception
            Call Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub luKhoa_hoc_EditValueChanged(sender As System.Object, e As System.EventArgs) Handles luKhoa_hoc.EditValueChanged
        Try
            If IsNumeric(luKhoa_hoc.EditValue) Then
                mKhoa_hoc = luKhoa_hoc.EditValue
                ' The cohort is the lowest level, so every stored field is passed through to the
                ' class list.
                Call FillLockUpEditLopTKB(luLop, mID_he, mID_khoa, mKhoa_hoc, mID_chuyen_nganh, mID_co_so, Hoc_ky, Nam_hoc)
                mID_lops = "-1"
                Call LoadLopTinChi()
            End If
        Catch ex As Exception
            Call Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub TokenEdit1_EditValueChanged(sender As System.Object, e As System.EventArgs)
        Try
            ' The sender's EditValue is stored directly as the comma-separated class list that
            ' AddPhamvi places inside an IN clause.
            mID_lops = CType(sender, DevExpress.XtraEditors.BaseEdit).EditValue
            Call LoadLopTinChi()
        Catch ex As Exception
            Call Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Returns True when no scope list exists yet or ckPhamVi is off. Otherwise it returns True as
    ''' soon as any class id in listID_lop, compared as a string, is in dsID_lop_pham_vi. An empty
    ''' list returns False.
    ''' </summary>
    Private Function IsContainPhamVi(listID_lop As List(Of Integer)) As Boolean
        If IsNothing(dsID_lop_pham_vi) Then Return True
        If ckPhamVi.Checked = False Then Return True

        For Each _lop As Integer In listID_lop
            If dsID_lop_pham_vi.Contains(CStr(_lop)) Then
                Return True
            End If
        Next

        Return False


    End Function

    ''' <summary>
    ''' Checks whether a subject falls within the current user's faculty and department scope,
    ''' returning True when either user id is 0 or the subject is in dtPhamViMonDay.
    ''' </summary>
    Private Function IsKhoaBoMon(ID_mon As Integer) As Boolean
        Dim str_ID_bms = ID_bms
        Dim str_ID_khoas = ID_khoas
        Dim bolok As Boolean = False

        If mdlCommon.gobjUser.ID_khoa = 0 Or mdlCommon.gobjUser.ID_Bomon = 0 Then
            Return True
        End If

        If Not IsNothing(mdlCommon.gobjUser.dtPhamViMonDay) Then
            If mdlCommon.gobjUser.dtPhamViMonDay.Select(String.Format("ID_mon = {0}", ID_mon)).Length > 0 Then Return True
        End If

        ' A subject missing from mdtMon passes. A subject that is found must have its ID_khoa in
        ' the ID_khoas list and its ID_bm in the ID_bms list; both are comma-separated and
        ' compared as exact strings.
        Dim r_mon As DataRow() = mdtMon.Select("ID_mon='" & ID_mon & "'")
        If r_mon.Length > 0 Then
            Dim str_monkhoa_id = r_mon(0)("ID_khoa").ToString()
            Dim str_monbm_id = r_mon(0)("ID_bm").ToString()

            If Not ID_khoas.Split(",").Contains(str_monkhoa_id) Then Return False
            If Not ID_bms.Split(",").Contains(str_monbm_id) Then Return False
        End If
        Return True
    End Function

    Private Sub AddPhamvi()
        If IsNothing(dtLopHanhChinh) Then Return

        ' "1=1" lets every later condition be added uniformly with " AND ". A field equal to 0
        ' means that level adds no condition.
        Dim filter As String = "1=1"

        If mID_co_so <> 0 Then
            filter = filter & " AND ID_co_so=" & mID_co_so

        End If
        If mID_he <> 0 Then
            filter = filter & " AND ID_he=" & mID_he

        End If

        If mID_khoa <> 0 Then
            filter = filter & " AND ID_khoa=" & mID_khoa
        End If
        If mKhoa_hoc <> 0 Then
            filter = filter & " AND Khoa_hoc=" & mKhoa_hoc
        End If

        If mID_chuyen_nganh <> 0 Then
            filter = filter & " AND ID_chuyen_nganh=" & mID_chuyen_nganh
        End If

        If mID_lops IsNot Nothing And mID_lops <> "" And mID_lops <> "-1" Then
            filter += " AND ID_lop IN (" + mID_lops + ")"
        End If

        ' The filter is applied to a copy, so the RowFilter of dtLopHanhChinh's own DefaultView is
        ' left unchanged.
        Dim view = dtLopHanhChinh.Copy().DefaultView

        view.RowFilter = filter

        Dim x As String = ""
        ' Ids are joined with a trailing comma that is then trimmed; for example, rows 12 and 15
        ' give "12,15," then "12,15", which splits to {"12","15"}.
        For i As Integer = 0 To view.Count - 1

            x = x + view(i)("ID_lop").ToString() + ","
        Next
        If x.Length > 1 Then
            x = x.Substring(0, x.Length - 1)
        End If
        ' When no class matches, x stays empty and the split yields a single empty string, so
        ' IsContainPhamVi then rejects every class while the scope is on.
        dsID_lop_pham_vi = x.Split(",")
    End Sub
    Private Sub ckPhamVi_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles ckPhamVi.CheckedChanged
        Try
            ' The class list is reloaded first, so the new checkbox state takes effect in the
            ' scope test. Any exception here is swallowed.
            Call LoadLopTinChi()
            SetEnabledPhamVi()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' The filter lookups can only be edited while the scope checkbox is checked.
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
    ''' Greys every cell of a row whose Tiet lies after mTietCuoiSang + 1 and up to mTietCuoiChieu +
    ''' 1.
    ''' </summary>
    Private Sub grvLichBanCua1Phong_RowCellStyle(sender As Object, e As RowCellStyleEventArgs)
        Try
            Dim view As GridView = CType(sender, GridView)
            If IsNothing(view.DataSource) Then
                Exit Sub
            End If

            If IsNothing(view.GetRowCellValue(e.RowHandle, "Tiet")) Then Exit Sub
            Dim row As String = view.GetRowCellValue(e.RowHandle, "Tiet").ToString()
            ' Tiet is compared as a number. With mTietCuoiSang 5 and mTietCuoiChieu 10, rows 7 to
            ' 11 are grey. Non-numeric values such as "1-3" are left unstyled.
            If IsNumeric(row) Then
                If row > mTietCuoiSang + 1 And row <= mTietCuoiChieu + 1 Then
                    e.Appearance.BackColor = Color.LightGray
                    e.Appearance.BackColor2 = Color.LightGray
                End If
            End If

        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Applies the same shading rule to the single-teacher schedule grid.
    ''' </summary>
    Private Sub grvLichMotGiaoVien_RowCellStyle(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellStyleEventArgs) Handles grvLichMotGiaoVien.RowCellStyle
        Try
            Dim view As GridView = CType(sender, GridView)
            If IsNothing(view.DataSource) Then
                Exit Sub
            End If

            If IsNothing(view.GetRowCellValue(e.RowHandle, "Tiet")) Then Exit Sub
            Dim row As String = view.GetRowCellValue(e.RowHandle, "Tiet").ToString()
            If IsNumeric(row) Then
                If row > mTietCuoiSang + 1 And row <= mTietCuoiChieu + 1 Then
                    e.Appearance.BackColor = Color.LightGray
                    e.Appearance.BackColor2 = Color.LightGray
                End If
            End If

        Catch ex As Exception
        End Try
    End Sub

    Private Sub grvSuKien_EndGrouping(sender As Object, e As EventArgs) Handles grvSuKien.EndGrouping
        Try
            Dim view As GridView = CType(sender, GridView)
            ' Groups are expanded after every regrouping. Together with the collapsing handler
            ' below, this keeps every event group open.
            view.ExpandAllGroups()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub grvSuKien_GroupRowCollapsing(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs) Handles grvSuKien.GroupRowCollapsing
        Try
            e.Allow = False
        Catch ex As Exception

        End Try
    End Sub


    Private Sub RepositoryItemButtonEdit1_Click(sender As Object, e As EventArgs) Handles RepositoryItemButtonEdit1.Click
        Try
            ' The focused row's ID selects the matching event in mListSuKien. When no event
            ' matches, no dialog opens.
            Dim ID As Integer = grvSuKien.GetFocusedRowCellValue("ID")
            Dim objects = mListSuKien.Where(Function(n) n.ID = ID).FirstOrDefault
            If Not IsNothing(objects) Then
                Dim frm As New frmLichPhanBoMonHoc(objects.Ten_mon, objects.ID_mon, mKy_dang_ky, objects.Tu_tuan)
                frm.ShowDialog()
            End If

        Catch ex As Exception
            Call Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub btnPhanBo_Click(sender As Object, e As EventArgs)
        ' The full event list and the current week range are passed to a modal dialog.
        Dim frm As New frmPhanBo(mListSuKien, mTu_tuan, mDen_tuan)
        frm.ShowDialog()
    End Sub

    Private Sub chkCheckAll_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkCheckAll.CheckedChanged
        Try
            ' The whole DataView is walked, but only rows whose ID also appears in the grid's
            ' filtered view get Chon set. Rows hidden by the grid filter keep their old value.
            Dim view As DataView = grvSuKien.DataSource
            Dim filterData As DataTable = GetFilteredGirdView(grvSuKien).ToTable()
            For i As Integer = 0 To view.Count - 1
                Dim row = filterData.Select("ID = " & view(i)("ID"))
                If row.Length > 0 Then
                    view(i)("Chon") = chkCheckAll.Checked
                End If
            Next


        Catch ex As Exception

        End Try
    End Sub


    Private Sub btnLeft_Click(sender As Object, e As EventArgs) Handles btnLeft.Click
        ' Both split panels are shown, and the event grid switches to fixed column widths.
        splitSuKienVaGiaoVien.PanelVisibility = DevExpress.XtraEditors.SplitPanelVisibility.Both
        grvSuKien.OptionsView.ColumnAutoWidth = False
    End Sub
    Private Sub btnRight_Click(sender As Object, e As EventArgs) Handles btnRight.Click
        ' Only the event grid panel is shown, and its columns stretch to fill the width.
        splitSuKienVaGiaoVien.PanelVisibility = DevExpress.XtraEditors.SplitPanelVisibility.Panel1
        grvSuKien.OptionsView.ColumnAutoWidth = True
    End Sub


    Private Sub TabPaneGiaoVien_Click(sender As Object, e As EventArgs) Handles TabPaneGiaoVien.Click
        Try
            ' With no focused event, the teacher schedule loads with 0. Otherwise it loads with
            ' the row's ID_cb when that value is a GUID, and with "" when it is not.
            If IsNothing(grvSuKien.GetFocusedDataRow()) Then
                LoadLichGiaoVien(GetTuanThuByID_kh(mID_kh_tuan), 0)
            Else
                Dim ID_cb = grvSuKien.GetFocusedDataRow()("ID_cb").ToString()
                If IsGuid(ID_cb) Then

                    LoadLichGiaoVien(GetTuanThuByID_kh(mID_kh_tuan), ID_cb)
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
    ''' Reverts the most recent recorded change. Once the write succeeds, the current state of that
    ''' session is copied onto the redo list, so Redo can restore it.
    ''' </summary>
    Private Sub Undo()
        Try
            ' The change list acts as a stack, so the last recorded change is reverted first.
            If mListSuKienThayDoi.Count = 0 Then
                MessageBox.Show("Không ghi nhận bản ghi thay đổi nào, không thể hoàn tác", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            DevExpress.XtraSplashScreen.SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
            DevExpress.XtraSplashScreen.SplashScreenManager.Default.SetWaitFormDescription("Loading...")
            ' oldObject is read from mListSuKien before the loop below overwrites it, so its copy
            ' on the redo list holds the values shown before the undo.
            Dim objects_undo = mListSuKienThayDoi(mListSuKienThayDoi.Count - 1)

            Dim oldObject = mListSuKien.Where(Function(n) n.ID = objects_undo.ID).FirstOrDefault()

            ' The store is written before any list or grid changes. If Update throws, both lists
            ' and the grid are left untouched and the error is shown.
            mbllThoiKhoaBieu.bllSuKienTinChi.Update(objects_undo, mNam_hoc)
            mListSuKienReThayDoi.Add(oldObject.Copy)
            Dim view As DataView = grvSuKien.DataSource
            For i As Integer = 0 To view.Count - 1

                If view(i)("ID") = objects_undo.ID Then
                    ' Thu and Tiet are cleared first, so a stored value of -1 (not placed) leaves
                    ' the cell blank.
                    view(i)("Thu") = String.Empty
                    view(i)("Tiet") = String.Empty
                    view(i)("So_tiet") = objects_undo.So_tiet
                    view(i)("ID_cb") = objects_undo.ID_cb
                    view(i)("ID_phong") = objects_undo.ID_phong
                    view(i)("Ho_ten") = objects_undo.Ho_ten
                    view(i)("Ma_cb") = objects_undo.Ma_cb
                    view(i)("Tu_tuan") = objects_undo.Tu_tuan
                    view(i)("Den_tuan") = objects_undo.Den_tuan
                    view(i)("So_phong") = objects_undo.So_phong
                    If objects_undo.Tiet > -1 Then
                        ' Tiet is shown as a 1-based range: Tiet 0 with So_tiet 3 gives "1-3".
                        view(i)("Tiet") = objects_undo.Tiet + 1 & "-" & objects_undo.Tiet + objects_undo.So_tiet
                    End If
                    If objects_undo.Thu > -1 Then
                        ' Thu is shown offset by 2, so 0 appears as 2 and 5 as 7.
                        view(i)("Thu") = objects_undo.Thu + 2
                    End If


                    ' Thu 6 gives 8, which is shown as "CN" instead.
                    If (objects_undo.Thu + 2) = 8 Then
                        view(i)("Thu") = "CN"
                    End If

                    ' The in-memory event is patched with the same fields, so later copies and
                    ' dialogs see the reverted values.
                    Dim itemCove = mListSuKien.Where(Function(n) n.ID = objects_undo.ID).FirstOrDefault()
                    itemCove.Thu = objects_undo.Thu
                    itemCove.Tiet = objects_undo.Tiet
                    itemCove.So_tiet = objects_undo.So_tiet
                    itemCove.ID_cb = objects_undo.ID_cb
                    itemCove.ID_phong = objects_undo.ID_phong
                    itemCove.Ho_ten = objects_undo.Ho_ten
                    itemCove.Ma_cb = objects_undo.Ma_cb
                    itemCove.Tu_tuan = objects_undo.Tu_tuan
                    itemCove.Den_tuan = objects_undo.Den_tuan
                    itemCove.So_phong = objects_undo.So_phong
                    Exit For
                End If
            Next

            ' The entry leaves the undo list only after the write and both updates have succeeded,
            ' and the focused-row handler then refreshes the dependent views.
            mListSuKienThayDoi.Remove(objects_undo)
            Call crdSuKien_FocusedRowChanged(Nothing, Nothing)
        Catch ex As Exception
            Call Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)

        Finally
            ' The wait form is closed on every path, including errors.
            DevExpress.XtraSplashScreen.SplashScreenManager.CloseForm(False)
        End Try
    End Sub


    ''' <summary>
    ''' Mirrors Undo with the lists swapped: it applies the last redo entry, pushes a copy of the
    ''' current state onto the undo list, and removes the applied entry, so the two operations can
    ''' alternate.
    ''' </summary>
    Private Sub Redo()
        Try
            If mListSuKienReThayDoi.Count = 0 Then
                MessageBox.Show("Không ghi nhận bản ghi thay đổi nào, không thể hoàn tác", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            DevExpress.XtraSplashScreen.SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
            DevExpress.XtraSplashScreen.SplashScreenManager.Default.SetWaitFormDescription("Loading...")
            Dim objects_Redo = mListSuKienReThayDoi(mListSuKienReThayDoi.Count - 1)

            Dim oldObject = mListSuKien.Where(Function(n) n.ID = objects_Redo.ID).FirstOrDefault()
            ' As in Undo, the write happens before any in-memory change, so a failed write leaves
            ' both lists intact.
            mbllThoiKhoaBieu.bllSuKienTinChi.Update(objects_Redo, mNam_hoc)
            mListSuKienThayDoi.Add(oldObject.Copy)
            Dim view As DataView = grvSuKien.DataSource
            For i As Integer = 0 To view.Count - 1

                If view(i)("ID") = objects_Redo.ID Then
                    view(i)("Thu") = String.Empty
                    view(i)("Tiet") = String.Empty
                    view(i)("So_tiet") = objects_Redo.So_tiet
                    view(i)("ID_cb") = objects_Redo.ID_cb
                    view(i)("ID_phong") = objects_Redo.ID_phong
                    view(i)("Ho_ten") = objects_Redo.Ho_ten
                    view(i)("Ma_cb") = objects_Redo.Ma_cb
                    view(i)("Tu_tuan") = objects_Redo.Tu_tuan
                    view(i)("Den_tuan") = objects_Redo.Den_tuan
                    view(i)("So_phong") = objects_Redo.So_phong
                    If objects_Redo.Tiet > -1 Then
                        view(i)("Tiet") = objects_Redo.Tiet + 1 & "-" & objects_Redo.Tiet + objects_Redo.So_tiet
                    End If
                    If objects_Redo.Thu > -1 Then
                        view(i)("Thu") = objects_Redo.Thu + 2
                    End If


                    ' Uses the same display rules as Undo: Thu offset by 2, 8 shown as "CN", Tiet
                    ' as a 1-based range.
                    If (objects_Redo.Thu + 2) = 8 Then
                        view(i)("Thu") = "CN"
                    End If

                    Dim itemCove = mListSuKien.Where(Function(n) n.ID = objects_Redo.ID).FirstOrDefault()
                    itemCove.Thu = objects_Redo.Thu
                    itemCove.Tiet = objects_Redo.Tiet
                    itemCove.So_tiet = objects_Redo.So_tiet
                    itemCove.ID_cb = objects_Redo.ID_cb
                    itemCove.ID_phong = objects_Redo.ID_phong
                    itemCove.Ho_ten = objects_Redo.Ho_ten
                    itemCove.Ma_cb = objects_Redo.Ma_cb
                    itemCove.Tu_tuan = objects_Redo.Tu_tuan
                    itemCove.Den_tuan = objects_Redo.Den_tuan
                    itemCove.So_phong = objects_Redo.So_phong
                    Exit For
                End If
            Next


            mListSuKienReThayDoi.Remove(objects_Redo)
            Call crdSuKien_FocusedRowChanged(Nothing, Nothing)
        Catch ex As Exception
            Call Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)

        Finally
            DevExpress.XtraSplashScreen.SplashScreenManager.CloseForm(False)
        End Try

    End Sub

    Private Sub luID_co_so_KeyDown(sender As Object, e As KeyEventArgs) Handles luID_co_so.KeyDown
        ' Delete empties the campus lookup. The EditValueChanged handler acts only on numeric
        ' values, so mID_co_so keeps its last value.
        If e.KeyCode = Keys.Delete Then
            luID_co_so.EditValue = Nothing
        End If
    End Sub


#End Region
End Class
