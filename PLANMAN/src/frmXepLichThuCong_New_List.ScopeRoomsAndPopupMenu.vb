' The partial class covers several parts of the manual scheduling form: user and class scope,
' room-schedule lookups, grid shading, and the right-click menu on the event grid. AddPhamvi
' filters dtLopHanhChinh by the form's he, khoa, course, major and class fields and stores the
' matching class IDs in dsID_lop_pham_vi. The split, add and delete menu actions each run the same
' checks in order: first Locked, then the matching mQuyen permission, then a confirmation. They
' find the selected event in mListSuKien by mID, save it through mbllThoiKhoaBieu.bllSuKienTinChi
' and update mbllThoiKhoaBieu.listSuKien. Then they reload with LoadLopTinChi and LoadLich. The
' room handlers pass a room ID to LoadLichPhongHoc with week 0.
Imports DevExpress.Data.Filtering.Helpers
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraLayout
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraReports.Parameters
Imports ESS.Bussines
Imports ESS.Objects

Partial Public Class frmXepLichThuCong_New_List
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True right away if the user's ID_khoa or ID_Bomon is 0, or if dtPhamViMonDay lists
    ''' the subject. Otherwise it looks the subject up in mdtMon. Its ID_khoa must be a token of
    ''' ID_khoas, and its ID_bm must be a token of ID_bms. A subject missing from mdtMon also
    ''' returns True. Example: ID_khoas "3,5" and a row ID_khoa of 4 returns False.
    ''' </summary>
    Private Function IsKhoaBoMon(ID_mon As Integer) As Boolean
        Dim sID_bms = ID_bms
        Dim sID_khoas = ID_khoas
        Dim IsIT2 = False
        If gobjUser.ID_khoa = 0 Or gobjUser.ID_Bomon = 0 Then Return True
        If Not IsNothing(gobjUser.dtPhamViMonDay) AndAlso gobjUser.dtPhamViMonDay.Select(String.Format("ID_mon = {0}", ID_mon)).Length > 0 Then Return True
        Dim rows = mdtMon.Select("ID_mon='" & ID_mon & "'")
        If rows.Length > 0 Then
            Dim _ID_khoa = rows(0)("ID_khoa").ToString
            Dim _ID_bm = rows(0)("ID_bm").ToString
            ' Contains compares whole tokens as text, so "1" does not match "12". A token with a
            ' leading space, such as " 5", does not match "5".
            If ID_khoas.Split(",").Contains(_ID_khoa) = False Then Return False
            If ID_bms.Split(",").Contains(_ID_bm) = False Then Return False
        End If
        Return True
    End Function

    Private Sub AddPhamvi()
        ' Starting with "1=1" lets every condition be appended as " AND ...". A field value of 0
        ' means no filter on that field. Example: mID_he 2 and mKhoa_hoc 0 give "1=1 AND ID_he=2".
        Dim filter As String = "1=1"
        If Me.mID_he <> 0 Then
            filter &= " AND ID_he=" & Me.mID_he
        End If
        If Me.mID_khoa <> 0 Then
            filter &= " AND ID_khoa=" & Me.mID_khoa
        End If
        If Me.mKhoa_hoc <> 0 Then
            filter &= " AND Khoa_hoc=" & Me.mKhoa_hoc
        End If
        If Me.mID_chuyen_nganh <> 0 Then
            filter &= " AND ID_chuyen_nganh=" & Me.mID_chuyen_nganh
        End If
        ' mID_lops goes into IN (...) exactly as written, so it must be a comma-separated list of
        ' IDs. An empty value or "-1" adds no class filter.
        If Me.mID_lops IsNot Nothing And Me.mID_lops <> "" And Me.mID_lops <> "-1" Then
            filter &= " AND ID_lop IN (" & Me.mID_lops & ")"
        End If

        ' If there is no class table, dsID_lop_pham_vi keeps whatever value it had before.
        If IsNothing(dtLopHanhChinh) Then Exit Sub

        ' The filter is applied to a copy's view, so the view of dtLopHanhChinh itself stays
        ' unfiltered.
        Dim view As DataView = dtLopHanhChinh.Copy.DefaultView
        view.RowFilter = filter

        Dim lops As String = ""
        For i As Integer = 0 To view.Count - 1
            lops &= view(i)("ID_lop").ToString() & ","
        Next
        ' Removes the trailing comma, so "5," becomes "5". When no rows match, lops stays "" and
        ' Split returns one empty string, not an empty array.
        If lops.Length > 1 Then
            lops = lops.Substring(0, lops.Length - 1)
        End If
        dsID_lop_pham_vi = lops.Split(",")
    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Try
            ' Export errors are shown to the user as a message.
            ExportToExcel(grcLichDaoTao)
        Catch ex As Exception
            Thongbao(ex.Message, vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub ckPhamVi_CheckedChanged(sender As Object, e As EventArgs) Handles ckPhamVi.CheckedChanged
        Try
            ' Changing the scope checkbox reloads the credit-class list. Any exception is ignored.
            LoadLopTinChi()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnSaoChep_Click(sender As Object, e As EventArgs) Handles btnSaoChep.Click
        Try
            If mQuyen.Them = False Then
                Thongbao("Bạn chưa được phân quyền chức năng này", vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
                Return
            End If
            ' The copy dialog is opened for the current registration term, Ky_dang_ky.
            Dim frm As New lorlaVia_SaoChepSuKienLopTinChi(Ky_dang_ky)
            frm.ShowDialog()
            ' The copy dialog reports success through Tag. A new ThoiKhoaBieu_OISP is then built
            ' and both lists are refetched before any grid is reloaded. If Tag is unset, nothing
            ' reloads.
            If frm.Tag IsNot Nothing AndAlso frm.Tag.ToString.ToLower = "true" Then
                mbllThoiKhoaBieu = New ThoiKhoaBieu_OISP(Ky_dang_ky, Tuan_bat_dau_ky, Tuan_ket_thuc_ky, Tuan_thu, True)
                mListLopTinChi = mbllThoiKhoaBieu.bllLopTinChi.GetListLopTinChi()
                mListSuKien = mbllThoiKhoaBieu.GetListSuKien()
                LoadLopTinChi()
                ' Both schedules reload for the week chosen in cmbTuanHienTai, with 0 as the
                ' second argument. The room lookups below do the reverse: week 0 and a room ID.
                LoadLichGiaoVien(GetTuanThuByID_kh(CInt(cmbTuanHienTai.SelectedValue)), 0)
                LoadLichPhongHoc(GetTuanThuByID_kh(CInt(cmbTuanHienTai.SelectedValue)), 0)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub grvPhongHoc_RowCellStyle(sender As Object, e As RowCellStyleEventArgs) Handles grvPhongHoc.RowCellStyle
        Try
            ' Shading applies only in by-session mode. A cell turns light gray when its column is
            ' visible, its field name contains "T.", and its display text is not empty.
            If ckTheoBuoiHoc.Checked = True Then


                Dim view As GridView = sender
                If e.Column.Visible = True And e.Column.FieldName.Contains("T.") Then
                    Dim displayText As String = view.GetRowCellDisplayText(e.RowHandle, view.Columns(e.Column.FieldName.ToString))
                    If displayText <> String.Empty Then
                        e.Appearance.BackColor = Color.LightGray
                        e.Appearance.BackColor2 = Color.LightGray
                    End If
                End If
            End If
        Catch ex As Exception
        End Try

    End Sub

    Private Sub ckTheoBuoiHoc_CheckedChanged(sender As Object, e As EventArgs) Handles ckTheoBuoiHoc.CheckedChanged
        Try
            ' Calls the focused-row handler with Nothing arguments so the views redraw in the new
            ' mode. That handler must therefore accept Nothing.
            crdSuKien_FocusedRowChanged(Nothing, Nothing)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub TextBox1_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSo_phong.KeyDown
        ' Key code 13 is Enter. The room number typed in txtSo_phong is looked up when Enter is
        ' pressed.
        If e.KeyCode = 13 Then
            Dim So_phong As String = txtSo_phong.Text.Trim
            Dim ID_phong As Integer = 0
            ' If no room matches, ID_phong stays 0 and LoadLichPhongHoc gets room 0.
            If Not IsNothing(mbllThoiKhoaBieu.bllPhongHoc.getBySoPhong(So_phong)) Then
                ID_phong = mbllThoiKhoaBieu.bllPhongHoc.getBySoPhong(So_phong).ID_phong
            End If
            LoadLichPhongHoc(0, ID_phong)
        End If
    End Sub

    Private Sub grvLichBanCua1Phong_RowCellStyle(sender As Object, e As RowCellStyleEventArgs) Handles grvLichBanCua1Phong.RowCellStyle
        Try
            Dim view As GridView = sender
            Dim tiet_so = view.GetRowCellDisplayText(e.RowHandle, "Cap_tiet").ToString
            ' Cap_tiet is matched against exact tokens. Periods 2, 4, 6, 8 and 10 are shaded,
            ' which gives alternating bands. A value such as "12" is not shaded.
            If "2,4,6,8,10".Split(",").Contains(tiet_so) Then
                e.Appearance.BackColor = Color.LightGray
                e.Appearance.BackColor2 = Color.LightGray
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnGoiY_Click(sender As Object, e As EventArgs) Handles btnGoiY.Click
        Try
            ' A new Suggest press starts a fresh exclusion list. btnNext keeps the list, so each
            ' Next press skips every room already suggested.
            mListID_phong_goiY = New List(Of Integer)()

            Dim _ID As Integer = grvSuKien.GetFocusedDataRow.Item("ID")

            ' The event used for the search is looked up in mListSuKien by mID.
            Dim SuKien As Su_kienModel = (From x In mListSuKien Where x.ID = mID).FirstOrDefault()
            Dim ID_phong As Integer = 0
            ' TimPhongTrong gets the event's day, start period and period count, the
            ' mTu_tuan–mDen_tuan week range, the building name and the exclusion list. The room it
            ' returns is added to the list so the next search skips it.
            ID_phong = mbllThoiKhoaBieu.TimPhongTrong(SuKien.Thu, SuKien.Tiet, SuKien.So_tiet, mTu_tuan, mDen_tuan, txtTenToaNha.Text, mListID_phong_goiY)
            mListID_phong_goiY.Add(ID_phong)
            LoadLichPhongHoc(0, ID_phong)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnNext_Click(sender As Object, e As EventArgs) Handles btnNext.Click
        Try
            Dim _ID As Integer = grvSuKien.GetFocusedDataRow.Item("ID")

            Dim SuKien As Su_kienModel = (From x In mListSuKien Where x.ID = mID).FirstOrDefault()
            Dim ID_phong As Integer = 0
            ' Runs the same search as Suggest but keeps the existing exclusion list. This moves
            ' the suggestion to the next free room.
            ID_phong = mbllThoiKhoaBieu.TimPhongTrong(SuKien.Thu, SuKien.Tiet, SuKien.So_tiet, mTu_tuan, mDen_tuan, txtTenToaNha.Text, mListID_phong_goiY)
            mListID_phong_goiY.Add(ID_phong)
            LoadLichPhongHoc(0, ID_phong)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnAuto_Click(sender As Object, e As EventArgs) Handles btnAuto.Click
        Try
            ' Goes through the in-scope class IDs built by AddPhamvi. For each one it collects the
            ' events whose ID_lop_tc matches as text.
            For Each lop_tc As String In dsID_lop_pham_vi
                Dim ListSuKien_of_lopTc = mListSuKien.Where(Function(x) x.ID_lop_tc = lop_tc).ToList()
            Next
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnLichHocMon_Click(sender As Object, e As EventArgs) Handles btnLichHocMon.Click
        Try
            ' The focused row's ID selects the event in mListSuKien. If no event matches, no
            ' dialog opens.
            Dim ID_FOR_GIAO_VIEN As Integer = grvSuKien.GetFocusedRowCellValue("ID")
            Dim SuKien As Su_kienModel = mListSuKien.Where(Function(x) x.ID = ID_FOR_GIAO_VIEN).FirstOrDefault()
            If Not IsNothing(SuKien) Then
                ' Opens the theory allocation dialog with subject 0, the registration term and the
                ' event's start week.
                Dim frm As New frmLichPhanBoMonHocLyThuyet("Lý thuyết", 0, mKy_dang_ky, SuKien.Tu_tuan)
                frm.ShowDialog()
            End If
        Catch ex As Exception
            Thongbao(ex.Message, vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub grvSuKien_EndGrouping(sender As Object, e As EventArgs) Handles grvSuKien.EndGrouping
        Try
            CType(sender, DevExpress.XtraGrid.Views.Grid.GridView).ExpandAllGroups()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub grvSuKien_GroupRowCollapsing(sender As Object, e As RowAllowEventArgs) Handles grvSuKien.GroupRowCollapsing
        Try
            e.Allow = False
        Catch ex As Exception

        End Try
    End Sub

    Private Sub RepositoryItemButtonEdit1_Click(sender As Object, e As EventArgs) Handles RepositoryItemButtonEdit1.Click
        Try
            Dim ID_FOR_GIAO_VIEN As Integer = grvSuKien.GetFocusedRowCellValue("ID")
            Dim SuKien As Su_kienModel = mListSuKien.Where(Function(x) x.ID = ID_FOR_GIAO_VIEN).FirstOrDefault()
            If Not IsNothing(SuKien) Then
                ' Opens the subject allocation dialog for the event's subject, term and start
                ' week.
                Dim frm As New frmLichPhanBoMonHoc(SuKien.Ten_mon, SuKien.ID_mon, mKy_dang_ky, SuKien.Tu_tuan)
                frm.ShowDialog()
            End If
        Catch ex As Exception
            Thongbao(ex.Message, vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub grvSuKien_RowCellStyle(sender As Object, e As RowCellStyleEventArgs) Handles grvSuKien.RowCellStyle

    End Sub

    Private Sub grcSuKien_DoubleClick(sender As Object, e As EventArgs) Handles grcSuKien.DoubleClick

    End Sub

    Private Sub btnPhanBo_Click(sender As Object, e As EventArgs)
        ' Passes the whole event list and the current week range to the allocation form.
        Dim frm As New frmPhanBo(mListSuKien, mTu_tuan, mDen_tuan)
        frm.ShowDialog()
    End Sub
    Private Sub grvSuKien_MouseUp_1(sender As Object, e As MouseEventArgs) Handles grvSuKien.MouseUp
        Try
            If e.Button = MouseButtons.Right Then
                ' The row handle and row are typed as Object, so the comparison and IsNew are
                ' resolved at run time.
                Dim irowHandle As Object = grvSuKien.FocusedRowHandle
                Dim drowv As Object = CType(grvSuKien.GetFocusedRow(), DataRowView)
                ' No menu is shown when there is no row or when the focused row is the new-item
                ' row.
                If drowv Is Nothing OrElse drowv.IsNew Then Return
                ' Group rows have negative handles, so the menu only appears for data rows.
                If irowHandle >= 0 Then


                    ' The menu appears at the current screen position of the cursor.
                    PopupMenu1.ShowPopup(BarManager1, New Point(Control.MousePosition.X, Control.MousePosition.Y))
                Else
                    PopupMenu1.HidePopup()
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnMnNgatSuKien_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnMnNgatSuKien.ItemClick
        Try
            ' A locked schedule blocks splitting.
            If Locked = True Then
                Thongbao("Lịch học đã bị khóa, bạn chỉ có thể xếp giáo viên. Vui lòng mở khóa để có thể thay đổi lịch học.", vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            If mQuyen.Sua = False Then
                Thongbao("Bạn chưa được phân quyền chức năng này", vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
                Return
            End If
            ' Both week fields must be non-blank. If either is blank, the handler does nothing and
            ' shows no message.
            If grvSuKien.GetFocusedDataRow().Item("Tu_tuan").ToString <> "" And grvSuKien.GetFocusedDataRow().Item("Den_tuan").ToString <> "" Then
                Dim Tu_tuan As Integer = grvSuKien.GetFocusedDataRow().Item("Tu_tuan")
                Dim Den_tuan As Integer = grvSuKien.GetFocusedDataRow().Item("Den_tuan")

                ' Requires at least three weeks. Example: Tu_tuan 3 and Den_tuan 4 give a
                ' difference of 1 and are rejected. With 3 and 5, the user can enter 3 or 4.
                If Den_tuan - Tu_tuan <= 1 Then
                    Thongbao("Sự kiện này quá ngắn để ngắt, bạn có thể sử dụng chức năng sao chép", vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
                    Exit Sub
                End If
                If DialogResult.Yes = MessageBox.Show(
                            "Bạn có muốn ngắt tiến độ buổi học cho lớp tín chỉ này ?",
                            "Lưu ý", MessageBoxButtons.YesNo, MessageBoxIcon.Information) Then

                    ' If the user cancels InputBox, it returns an empty string. IsNumeric is then
                    ' False, so the "must be a number" message is shown.
                    Dim trave As String = InputBox("Nhập tuần muốn ngắt", "Nhập")

                    If IsNumeric(trave) Then
                        Dim tuan As Integer = CInt(trave)
                        ' The entered week must be at least Tu_tuan and less than Den_tuan, so
                        ' the second part keeps at least one week.
                        If tuan >= Tu_tuan AndAlso tuan < Den_tuan Then
                            'let sua
                            Dim sukien As Su_kienModel
                            ' The event that gets shortened is taken from mListSuKien by mID.
                            sukien = mListSuKien.Where(Function(x) x.ID = mID).FirstOrDefault()

                            ' The first part now ends at the entered week. It is saved with
                            ' Update, and then ConvertToTuanInDB is run on it.
                            sukien.Den_tuan = tuan
                            sukien.Den_tuan_trong_dot = tuan

                            mbllThoiKhoaBieu.bllSuKienTinChi.Update(sukien, mNam_hoc)
                            mbllThoiKhoaBieu.bllSuKienTinChi.ConvertToTuanInDB(sukien)

                            'cac buoi sau
                            Dim listSuKien_follow As List(Of Su_kienModel) = mListSuKien.Where(Function(x) x.ID_lop_tc = sukien.ID_lop_tc AndAlso
                                                                                          x.Buoi_so > sukien.Buoi_so).ToList()

                            ' The new session number is the count of this class's sessions with a
                            ' higher Buoi_so, plus one. Example: splitting session 2 of a class
                            ' that also has sessions 3 and 4 gives the new part Buoi_so 3.
                            Dim mSuKien_Add As Su_kienModel = sukien.Copy()
                            mSuKien_Add.Buoi_so = listSuKien_follow.Count + 1

                            'UPDATE: EDIT THU, TIET, PHONG HOC, CB
                            mSuKien_Add.Thu = sukien.Thu
                            mSuKien_Add.Tiet = sukien.Tiet
                            mSuKien_Add.isXep = True

                            ' Example: Tu_tuan 3, Den_tuan 10 and entered week 6. The original
                            ' event keeps weeks 3–6, and the new event covers weeks 7–10.
                            mSuKien_Add.Tu_tuan = tuan + 1
                            mSuKien_Add.Tu_tuan_trong_dot = tuan + 1
                            mSuKien_Add.Den_tuan = Den_tuan
                            mSuKien_Add.Den_tuan_trong_dot = Den_tuan


                            mSuKien_Add.ID_phong = sukien.ID_phong
                            mSuKien_Add.So_phong = sukien.So_phong

                            mSuKien_Add.ID_cb = sukien.ID_cb
                            mSuKien_Add.Ma_cb = sukien.Ma_cb
                            mSuKien_Add.Ho_ten = sukien.Ho_ten

                            mSuKien_Add.ID_co_so = sukien.ID_co_so

                            ' Insert returns the new ID, which is stored before ConvertToTuanInDB
                            ' runs. The new event is then added to listSuKien and both views
                            ' reload.
                            mSuKien_Add.ID = mbllThoiKhoaBieu.bllSuKienTinChi.Insert(mSuKien_Add)
                            mbllThoiKhoaBieu.bllSuKienTinChi.ConvertToTuanInDB(mSuKien_Add)
                            mbllThoiKhoaBieu.listSuKien.Add(mSuKien_Add)
                            LoadLopTinChi()
                            LoadLich()


                        Else
                            Thongbao("Tuần nhập phải lớn hơn hoặc bằng tuần bắt đầu và nhỏ hơn tuần kết thúc", vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
                            Exit Sub
                        End If
                    Else
                        Thongbao("Tuần phải là số", vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
                        Exit Sub
                    End If
                End If

            End If
        Catch ex As Exception
            Thongbao(ex.Message, vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub btnMnThemSuKien_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnMnThemSuKien.ItemClick
        Try
            If Locked = True Then
                Thongbao("Lịch học đã bị khóa, bạn chỉ có thể xếp giáo viên. Vui lòng mở khóa để có thể thay đổi lịch học.", vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            If mQuyen.Them = False Then
                Thongbao("Bạn chưa được phân quyền chức năng này", vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
                Return
            End If
            If DialogResult.Yes = MessageBox.Show(
                    "Bạn có muốn tạo thêm buổi học cho lớp tín chỉ này ?",
                    "Lưu ý", MessageBoxButtons.YesNo, MessageBoxIcon.Information) Then

                Dim sukien As Su_kienModel
                sukien = mListSuKien.Where(Function(x) x.ID = mID).FirstOrDefault()

                'cac buoi sau
                Dim listSuKien_follow As List(Of Su_kienModel) = mListSuKien.Where(Function(x) x.ID_lop_tc = sukien.ID_lop_tc).ToList()

                Dim mSuKien_Add As Su_kienModel = sukien.Copy()
                mSuKien_Add.Buoi_so = listSuKien_follow.Count + 1

                'UPDATE: EDIT THU, TIET, PHONG HOC, CB
                mSuKien_Add.Thu = -1
                mSuKien_Add.Tiet = -1
                mSuKien_Add.isXep = False

                mSuKien_Add.Tu_tuan = sukien.Tu_tuan
                mSuKien_Add.Den_tuan = sukien.Den_tuan

                mSuKien_Add.ID_co_so = sukien.ID_co_so

                ' The ID returned by Insert is set before ConvertToTuanInDB and before the session
                ' is added to listSuKien.
                mSuKien_Add.ID = mbllThoiKhoaBieu.bllSuKienTinChi.Insert(mSuKien_Add)

                mbllThoiKhoaBieu.bllSuKienTinChi.ConvertToTuanInDB(mSuKien_Add)
                mbllThoiKhoaBieu.listSuKien.Add(mSuKien_Add)
                LoadLopTinChi()
                LoadLich()

            End If

        Catch ex As Exception
            Thongbao(ex.Message, vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub btnMnXoaSuKien_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnMnXoaSuKien.ItemClick
        Try
            If Locked = True Then
                Thongbao("Lịch học đã bị khóa, bạn chỉ có thể xếp giáo viên. Vui lòng mở khóa để có thể thay đổi lịch học.", vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            If mQuyen.Xoa = False Then
                Thongbao("Bạn chưa được phân quyền chức năng này", vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
                Return
            End If
            If DialogResult.Yes = MessageBox.Show(
                    "Bạn có muốn xóa buổi học cho lớp tín chỉ này ?",
                    "Lưu ý", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) Then

                Dim sukien As Su_kienModel
                sukien = mListSuKien.Where(Function(x) x.ID = mID).FirstOrDefault()

                Dim ID_lop_tc As String = sukien.ID_lop_tc

                ' The session count comes from bllSuKienTinChi.GetListSuKien, not from
                ' mListSuKien. Deletion is refused when the class has only one session.
                Dim so_buoi As Integer = mbllThoiKhoaBieu.bllSuKienTinChi.GetListSuKien().Where(Function(x) x.ID_lop_tc = ID_lop_tc).Count

                If so_buoi > 1 Then
                    mbllThoiKhoaBieu.bllSuKienTinChi.Delete(sukien)
                    mbllThoiKhoaBieu.listSuKien.Remove(sukien)
                    mbllThoiKhoaBieu.listSuKien.Remove(sukien)
                    LoadLopTinChi()
                    LoadLich()
                    ' The log entry with code 70102 is written after the reload and records the
                    ' user name and the class ID.
                    SaveLog(70102, LoaiSuKien.Xoa, gobjUser.UserName & " xóa sự kiện lớp ID_lop_tc " & sukien.ID_lop_tc)
                Else
                    MessageBox.Show("Bạn không thể xóa hết buổi học của lớp này.")
                End If


            End If


        Catch ex As Exception

        End Try
    End Sub
End Class
