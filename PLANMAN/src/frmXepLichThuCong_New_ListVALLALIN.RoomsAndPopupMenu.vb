' Handles the timetable form's copy button, room-schedule grids and room suggestions, and the
' right-click menu on the session grid that splits, adds or deletes sessions of a credit class.
' Sessions are Su_kienModel items looked up by ID in the shared mListSuKien. Menu edits write
' through mbllThoiKhoaBieu.bllSuKienTinChi, call ConvertToTuanInDB, update
' mbllThoiKhoaBieu.listSuKien, then redraw with LoadLopTinChi followed by LoadLich. The split, add
' and delete items each check Locked first, then the matching mQuyen flag, then ask for
' confirmation. Room suggestions share mListID_phong_goiY, which btnGoiY empties and btnNext
' extends.
Imports ESS.Bussines
Partial Public Class frmXepLichThuCong_New_ListVALLALIN
    Inherits System.Windows.Forms.Form

#Region "Lịch sử"

    ''' <summary>
    ''' Needs mQuyen.Them. The copy dialog signals success by leaving a Tag whose lowercase text is
    ''' "true", so "True" also counts; any other Tag, or none, leaves the form unchanged.
    ''' </summary>
    Private Sub btnSaoChep_Click(sender As Object, e As EventArgs) Handles btnSaoChep.Click
        Try
            If mQuyen.Them = False Then
                mdlMsg.Thongbao("Bạn chưa được phân quyền chức năng này", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Else
                Dim frm As lorlaVia_SaoChepSuKienLopTinChi = New lorlaVia_SaoChepSuKienLopTinChi(Ky_dang_ky)
                frm.ShowDialog()
                If frm.Tag IsNot Nothing AndAlso frm.Tag.ToString.ToLower = "true" Then
                    ' Replacing mbllThoiKhoaBieu drops the data held by the old object, so both
                    ' lists are read again from the new one before any reload uses them.
                    mbllThoiKhoaBieu = New ThoiKhoaBieu_OISP(Ky_dang_ky, Tuan_bat_dau_ky, Tuan_ket_thuc_ky, Tuan_thu, True)
                    mListLopTinChi = mbllThoiKhoaBieu.bllLopTinChi.GetListLopTinChi
                    mListSuKien = mbllThoiKhoaBieu.GetListSuKien()

                    ' Reloads run in this order: classes first, then the teacher and room
                    ' schedules for the week chosen in cmbTuanHienTai.
                    LoadLopTinChi()
                    LoadLichGiaoVien(GetTuanThuByID_kh(cmbTuanHienTai.SelectedValue), "0")
                    LoadLichPhongHoc(GetTuanThuByID_kh(cmbTuanHienTai.SelectedValue), 0)
                End If
            End If

        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub
    ''' <summary>
    ''' Acts only while ckTheoBuoiHoc is checked. A visible column whose FieldName contains "T." and
    ''' whose cell shows any text is painted light gray, while an empty cell keeps its default look.
    ''' </summary>
    Private Sub grvPhongHoc_RowCellStyle(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellStyleEventArgs)
        Try
            If ckTheoBuoiHoc.Checked Then
                Dim View As DevExpress.XtraGrid.Views.Grid.GridView = CType(sender, DevExpress.XtraGrid.Views.Grid.GridView)
                If e.Column.Visible = True And e.Column.FieldName.Contains("T.") Then
                    Dim strStatus As String = CType(View, DevExpress.XtraGrid.Views.Base.ColumnView).GetRowCellDisplayText(e.RowHandle, CType(View, DevExpress.XtraGrid.Views.Base.ColumnView).Columns(e.Column.FieldName.ToString))
                    If strStatus <> String.Empty Then
                        e.Appearance.BackColor = Color.LightGray
                        e.Appearance.BackColor2 = Color.LightGray
                    End If
                End If

            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Re-runs crdSuKien_FocusedRowChanged with Nothing for both arguments so the display follows
    ''' the new ckTheoBuoiHoc state. Any error it raises is dropped.
    ''' </summary>
    Private Sub ckTheoBuoiHoc_CheckedChanged(sender As Object, e As EventArgs) Handles ckTheoBuoiHoc.CheckedChanged
        Try
            crdSuKien_FocusedRowChanged(Nothing, Nothing)

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Enter looks up the trimmed room number with getBySoPhong. With no match, IDphong stays 0 and
    ''' LoadLichPhongHoc still runs with it.
    ''' </summary>
    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtSo_phong.KeyDown
        If e.KeyCode = Keys.Enter Then
            Dim sophong As String = txtSo_phong.Text.Trim
            Dim IDphong As Integer = 0
            If Not IsNothing(mbllThoiKhoaBieu.bllPhongHoc.getBySoPhong(sophong)) Then
                IDphong = mbllThoiKhoaBieu.bllPhongHoc.getBySoPhong(sophong).ID_phong
            End If

            LoadLichPhongHoc(0, IDphong)
        End If
    End Sub

    ''' <summary>
    ''' Shades a row when its Tiet value, compared as text, is one of "6" to "10". For example, Tiet
    ''' 7 turns gray and Tiet 5 keeps its default. A grid with no DataSource, or a row with no Tiet,
    ''' is left alone.
    ''' </summary>
    Private Sub grvLichBanCua1Phong_RowCellStyle(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellStyleEventArgs) Handles grvLichBanCua1Phong.RowCellStyle
        Try
            Dim View As DevExpress.XtraGrid.Views.Grid.GridView = CType(sender, DevExpress.XtraGrid.Views.Grid.GridView)
            If (IsNothing(View.DataSource)) Then Exit Sub
            If (IsNothing(View.GetRowCellValue(e.RowHandle, "Tiet"))) Then Exit Sub
            Dim ngay As String = View.GetRowCellValue(e.RowHandle, "Tiet").ToString
            Dim str() As String = "6,7,8,9,10".Split(",")
            If (str.Contains(ngay)) Then
                e.Appearance.BackColor = Color.LightGray
                e.Appearance.BackColor2 = Color.LightGray
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Starts a new round of suggestions. The session is found in mListSuKien by mID. TimPhongTrong
    ''' receives its Thu, Tiet and So_tiet, the week range mTu_tuan to mDen_tuan, the building text
    ''' and the list of IDs already suggested. The returned room is appended and its schedule shown.
    ''' </summary>
    Private Sub btnGoiY_Click(sender As Object, e As EventArgs) Handles btnGoiY.Click
        Try
            ' Emptying the list here is what separates one round from the next; btnNext never
            ' clears it.
            mListID_phong_goiY = New List(Of Integer)
            Dim idsk As Integer = grvSuKien.GetFocusedDataRow("ID")
            Dim suKien As Su_kienModel = mListSuKien.Where(Function(x) x.ID = mID).FirstOrDefault
            Dim phongTrong As Integer = 0
            phongTrong = mbllThoiKhoaBieu.TimPhongTrong(suKien.Thu, suKien.Tiet, suKien.So_tiet, mTu_tuan, mDen_tuan, txtTenToaNha.Text, mListID_phong_goiY)
            mListID_phong_goiY.Add(phongTrong)
            LoadLichPhongHoc(0, phongTrong)
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Same lookup as btnGoiY but without the reset, so each click adds one more ID to the list
    ''' passed to TimPhongTrong. After btnGoiY and two Next clicks, the list holds three room IDs.
    ''' </summary>
    Private Sub btnNext_Click(sender As Object, e As EventArgs) Handles btnNext.Click
        Try

            Dim idsk As Integer = grvSuKien.GetFocusedDataRow("ID")
            Dim suKien As Su_kienModel = mListSuKien.Where(Function(x) x.ID = mID).FirstOrDefault
            Dim phongTrong As Integer = 0
            phongTrong = mbllThoiKhoaBieu.TimPhongTrong(suKien.Thu, suKien.Tiet, suKien.So_tiet, mTu_tuan, mDen_tuan, txtTenToaNha.Text, mListID_phong_goiY)
            mListID_phong_goiY.Add(phongTrong)
            LoadLichPhongHoc(0, phongTrong)

        Catch ex As Exception

        End Try
    End Sub
    Private Sub btnAuto_Click(sender As Object, e As EventArgs) Handles btnAuto.Click
        Try
            For Each ID_lop As String In dsID_lop_pham_vi
                Dim listSukienTheoLop As List(Of Su_kienModel) = mListSuKien.Where(Function(x) (x.ID_lop_tc = ID_lop)).ToList()
            Next
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Uses the focused row's ID. It opens frmLichPhanBoMonHocLyThuyet with the fixed label and 0,
    ''' the term mKy_dang_ky and the session's Tu_tuan, and opens nothing when no session has that
    ''' ID.
    ''' </summary>
    Private Sub btnLichHocMon_Click(sender As Object, e As EventArgs) Handles btnLichHocMon.Click
        Try
            Dim idsk As Integer = grvSuKien.GetFocusedRowCellValue("ID")
            Dim suKien As Su_kienModel = mListSuKien.Where(Function(x) x.ID = idsk).FirstOrDefault
            If Not IsNothing(suKien) Then
                Dim frm As frmLichPhanBoMonHocLyThuyet = New frmLichPhanBoMonHocLyThuyet("Lý thuyết", 0, mKy_dang_ky, suKien.Tu_tuan)
                frm.ShowDialog()
            End If
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub
    ''' <summary>
    ''' Together with the GroupRowCollapsing handler, this keeps every group of grvSuKien open:
    ''' groups are expanded after each regrouping and any collapse is refused.
    ''' </summary>
    Private Sub grvSuKien_EndGrouping(sender As Object, e As EventArgs) Handles grvSuKien.EndGrouping
        Try
            Dim View As DevExpress.XtraGrid.Views.Grid.GridView = CType(sender, DevExpress.XtraGrid.Views.Grid.GridView)
            View.ExpandAllGroups()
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
    ''' The cell button opens frmLichPhanBoMonHoc for the focused session's subject (Ten_mon,
    ''' ID_mon), term and Tu_tuan. A row with no matching session does nothing.
    ''' </summary>
    Private Sub RepositoryItemButtonEdit1_Click(sender As Object, e As EventArgs) Handles RepositoryItemButtonEdit1.Click
        Try
            Dim idsk As Integer = grvSuKien.GetFocusedRowCellValue("ID")
            Dim suKien As Su_kienModel = mListSuKien.Where(Function(x) x.ID = idsk).FirstOrDefault
            If Not IsNothing(suKien) Then
                Dim frm As frmLichPhanBoMonHoc = New frmLichPhanBoMonHoc(suKien.Ten_mon, suKien.ID_mon, mKy_dang_ky, suKien.Tu_tuan)
                frm.ShowDialog()
            End If
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub grvSuKien_RowCellStyle(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellStyleEventArgs) Handles grvSuKien.RowCellStyle

    End Sub
    Private Sub grcSuKien_DoubleClick(sender As Object, e As EventArgs) Handles grcSuKien.DoubleClick

    End Sub
    ''' <summary>
    ''' Passes the current mListSuKien and the week range mTu_tuan to mDen_tuan to frmPhanBo.
    ''' </summary>
    Private Sub btnPhanBo_Click(sender As Object, e As EventArgs)
        Dim frm As frmPhanBo = New frmPhanBo(mListSuKien, mTu_tuan, mDen_tuan)
        frm.ShowDialog()
    End Sub
#End Region
#Region "Chi tiết tiết học"
    ''' <summary>
    ''' On a right click, PopupMenu1 appears at the cursor through BarManager1 only when the focused
    ''' row is an existing data row. With no row or a new row nothing happens, and a negative
    ''' focused handle hides the menu.
    ''' </summary>
    Private Sub grvSuKien_MouseUp_1(sender As Object, e As MouseEventArgs) Handles grvSuKien.MouseUp
        Try
            If e.Button = MouseButtons.Right Then
                Dim rowHandle = grvSuKien.FocusedRowHandle
                Dim row = CType(grvSuKien.GetFocusedRow(), DataRowView)
                If row Is Nothing OrElse row.IsNew Then
                    Exit Sub
                End If
                If rowHandle >= 0 Then
                    PopupMenu1.ShowPopup(BarManager1, New Point(MousePosition.X, MousePosition.Y))
                Else
                    PopupMenu1.HidePopup()
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Guards run in order: Locked, mQuyen.Sua, both week cells non-empty, a range longer than one
    ''' week, confirmation, numeric input, then the range check. With Tu_tuan 3 and Den_tuan 4, 4 -
    ''' 3 = 1, so the split is refused and copying is suggested instead.
    ''' </summary>
    Private Sub btnMnNgatSuKien_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnMnNgatSuKien.ItemClick
        Try
            If Locked Then
                mdlMsg.Thongbao("Lịch học đã bị khóa, bạn chỉ có thể xếp giáo viên. Vui lòng mở khóa để có thể thay đổi lịch học.", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            If mQuyen.Sua = False Then
                mdlMsg.Thongbao("Bạn chưa được phân quyền chức năng này", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Else
                If grvSuKien.GetFocusedDataRow("Tu_tuan").ToString <> "" And grvSuKien.GetFocusedDataRow("Den_tuan").ToString <> "" Then
                    Dim tuan_bat_dau As Integer = grvSuKien.GetFocusedDataRow("Tu_tuan")
                    Dim tuan_ket_thuc As Integer = grvSuKien.GetFocusedDataRow("Den_tuan")
                    If (tuan_ket_thuc - tuan_bat_dau) <= 1 Then
                        mdlMsg.Thongbao("Sự kiện này quá ngắn để ngắt, bạn có thể sử dụng chức năng sao chép", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    Else
                        If DialogResult.Yes = MessageBox.Show("Bạn có muốn ngắt tiến độ buổi học cho lớp tín chỉ này ?", "Lưu ý", MessageBoxButtons.YesNo, MessageBoxIcon.Information) Then
                            Dim strTuan_cat As String = InputBox("Nhập tuần muốn ngắt", "Nhập")
                            ' IsNumeric accepts decimals, and CInt then rounds half to even, so an
                            ' input of "6.5" cuts at week 6.
                            If IsNumeric(strTuan_cat) Then
                                Dim tuan_cat As Integer = CInt(strTuan_cat)
                                ' The cut week must lie within the session's own range, from its
                                ' first week up to but not including its last. For weeks 3 to 10 cut at 6, the original keeps 3 to 6
                                ' and the new session gets 7 to 10.
                                If tuan_cat >= tuan_bat_dau AndAlso tuan_cat < tuan_ket_thuc Then
                                    ' The session changed is the one in mListSuKien with ID mID.
                                    ' It is shortened and saved with Update before
                                    ' ConvertToTuanInDB runs on it.
                                    Dim sukien As Su_kienModel = mListSuKien.Where(Function(x) x.ID = mID).FirstOrDefault
                                    sukien.Den_tuan = tuan_cat
                                    sukien.Den_tuan_trong_dot = tuan_cat
                                    mbllThoiKhoaBieu.bllSuKienTinChi.Update(sukien, mNam_hoc)
                                    mbllThoiKhoaBieu.bllSuKienTinChi.ConvertToTuanInDB(sukien)
                                    Dim listSukienTheoLop As List(Of Su_kienModel) = mListSuKien.Where(Function(x) (x.ID_lop_tc = sukien.ID_lop_tc)).ToList()
                                    'sự kiện mới
                                    Dim sukienNew As Su_kienModel = sukien.Copy()
                                    ' Counted from mListSuKien before the new session is added, so
                                    ' the number follows the class's existing sessions.
                                    sukienNew.Buoi_so = listSukienTheoLop.Count() + 1
                                    sukienNew.Thu = sukien.Thu
                                    sukienNew.Tiet = sukien.Tiet
                                    sukienNew.isXep = True
                                    ' The new session covers the weeks after the cut up to the old
                                    ' Den_tuan. It copies the day, period, room, teacher and
                                    ' campus, and isXep is set True.
                                    sukienNew.Tu_tuan = tuan_cat + 1
                                    sukienNew.Tu_tuan_trong_dot = tuan_cat + 1
                                    sukienNew.Den_tuan = tuan_ket_thuc
                                    sukienNew.Den_tuan_trong_dot = tuan_ket_thuc
                                    sukienNew.ID_phong = sukien.ID_phong
                                    sukienNew.So_phong = sukien.So_phong
                                    sukienNew.ID_cb = sukien.ID_cb
                                    sukienNew.Ma_cb = sukien.Ma_cb
                                    sukienNew.Ho_ten = sukien.Ho_ten
                                    sukienNew.ID_co_so = sukien.ID_co_so
                                    ' Insert returns the new row's ID, which must be stored on
                                    ' sukienNew before ConvertToTuanInDB and before it is added to
                                    ' mbllThoiKhoaBieu.listSuKien.
                                    sukienNew.ID = mbllThoiKhoaBieu.bllSuKienTinChi.Insert(sukienNew)
                                    mbllThoiKhoaBieu.bllSuKienTinChi.ConvertToTuanInDB(sukienNew)
                                    mbllThoiKhoaBieu.listSuKien.Add(sukienNew)
                                    LoadLopTinChi()
                                    LoadLich()
                                Else
                                    mdlMsg.Thongbao("Tuần nhập phải lớn hơn hoặc bằng tuần bắt đầu và nhỏ hơn tuần kết thúc", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                                End If
                            Else
                                mdlMsg.Thongbao("Tuần phải là số", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                                Exit Sub
                            End If
                        End If
                    End If
                End If
            End If

        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Adding needs Locked off and mQuyen.Them. The copy keeps the source's Tu_tuan and Den_tuan,
    ''' but unlike a split it gets Thu and Tiet of -1 and isXep False. UpdateTietDaXep runs on it
    ''' before the reloads.
    ''' </summary>
    Private Sub btnMnThemSuKien_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnMnThemSuKien.ItemClick
        Try
            If Locked Then
                mdlMsg.Thongbao("Lịch học đã bị khóa, bạn chỉ có thể xếp giáo viên. Vui lòng mở khóa để có thể thay đổi lịch học.", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            If mQuyen.Them = False Then
                mdlMsg.Thongbao("Bạn chưa được phân quyền chức năng này", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)

            Else
                If DialogResult.Yes = MessageBox.Show("Bạn có muốn tạo thêm buổi học cho lớp tín chỉ này ?", "Lưu ý", MessageBoxButtons.YesNo, MessageBoxIcon.Information) Then
                    Dim sukien As Su_kienModel = mListSuKien.Where(Function(x) x.ID = mID).FirstOrDefault
                    Dim listSukienTheoLop As List(Of Su_kienModel) = mListSuKien.Where(Function(x) (x.ID_lop_tc = sukien.ID_lop_tc)).ToList()
                    'sự kiện mới
                    Dim sukienNew As Su_kienModel = sukien.Copy()
                    ' As with a split, a class with 3 sessions gives the
                    ' new one number 4.
                    sukienNew.Buoi_so = listSukienTheoLop.Count() + 1
                    sukienNew.Thu = -1
                    sukienNew.Tiet = -1
                    sukienNew.isXep = False
                    sukienNew.Tu_tuan = sukien.Tu_tuan
                    sukienNew.Den_tuan = sukien.Den_tuan
                    sukienNew.ID_co_so = sukien.ID_co_so
                    sukienNew.ID = mbllThoiKhoaBieu.bllSuKienTinChi.Insert(sukienNew)
                    mbllThoiKhoaBieu.bllSuKienTinChi.ConvertToTuanInDB(sukienNew)
                    mbllThoiKhoaBieu.listSuKien.Add(sukienNew)
                    UpdateTietDaXep(sukienNew)
                    LoadLopTinChi()
                    LoadLich()
                End If
            End If

        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Deleting needs Locked off and mQuyen.Xoa. The class's session count is read from
    ''' bllSuKienTinChi.GetListSuKien rather than mListSuKien.
    ''' </summary>
    Private Sub btnMnXoaSuKien_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnMnXoaSuKien.ItemClick
        Try
            If Locked Then
                mdlMsg.Thongbao("Lịch học đã bị khóa, bạn chỉ có thể xếp giáo viên. Vui lòng mở khóa để có thể thay đổi lịch học.", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            If mQuyen.Xoa = False Then
                mdlMsg.Thongbao("Bạn chưa được phân quyền chức năng này", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Else
                If DialogResult.Yes = MessageBox.Show("Bạn có muốn xóa buổi học cho lớp tín chỉ này ?", "Lưu ý", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) Then
                    Dim idLopTC As Integer
                    Dim sukien As Su_kienModel = mListSuKien.Where(Function(x) x.ID = mID).FirstOrDefault
                    idLopTC = sukien.ID_lop_tc
                    Dim listSukienTheoLop As Integer = mbllThoiKhoaBieu.bllSuKienTinChi.GetListSuKien().Where(Function(x) (x.ID_lop_tc = idLopTC)).Count
                    ' A class can never lose its last session: with 2 sessions one may be deleted,
                    ' and with 1 the delete is refused.
                    If listSukienTheoLop > 1 Then
                        ' The row is removed from storage first, then from the in-memory list.
                        ' UpdateTietDaXep and the reloads follow, and the log entry comes last,
                        ' built from the removed session's ID_lop_tc and the current user name.
                        mbllThoiKhoaBieu.bllSuKienTinChi.Delete(sukien)
                        mbllThoiKhoaBieu.listSuKien.Remove(sukien)
                        mbllThoiKhoaBieu.listSuKien.Remove(sukien)
                        UpdateTietDaXep(sukien)
                        LoadLopTinChi()
                        LoadLich()
                        mdlCommon.SaveLog(70102, mdlEnumNConst.LoaiSuKien.Xoa, mdlCommon.gobjUser.UserName & " xóa sự kiện lớp ID_lop_tc " & sukien.ID_lop_tc)
                    Else
                        MessageBox.Show("Bạn không thể xóa hết buổi học của lớp này.")
                    End If
                End If
            End If


        Catch ex As Exception

        End Try
    End Sub
#End Region

#Region "Phân bổ môn"
    ''' <summary>
    ''' Same behaviour as btnLichHocMon, reached from the popup menu.
    ''' </summary>
    Private Sub btnMnLichPhanBo_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnMnLichPhanBo.ItemClick
        Try
            Dim idsk As Integer = grvSuKien.GetFocusedRowCellValue("ID")
            Dim suKien As Su_kienModel = mListSuKien.Where(Function(x) x.ID = idsk).FirstOrDefault
            If Not IsNothing(suKien) Then
                Dim frm As frmLichPhanBoMonHocLyThuyet = New frmLichPhanBoMonHocLyThuyet("Lý thuyết", 0, mKy_dang_ky, suKien.Tu_tuan)
                frm.ShowDialog()
            End If
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
#End Region
End Class
