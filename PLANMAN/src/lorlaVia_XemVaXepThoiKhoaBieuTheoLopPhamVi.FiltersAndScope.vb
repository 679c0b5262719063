' Handles the scope filters of a class-based timetable form, styles its grids, and runs two menu
' actions that split a session or add sessions. The luID_khoa, luID_chuyen_nganh and luKhoa_hoc
' handlers form a cascade. Each one stores its value in a form field, refills the lookups below
' it, resets the fields those lookups feed to 0 or "-1", and then calls LoadLopTinChi. AddPhamvi
' turns the same fields into a row filter over dtLopHanhChinh and stores the matching ID_lop
' values in dsID_lop_pham_vi, which IsContainPhamVi reads. The split and add actions change
' Su_kienModel objects, write them through mbllThoiKhoaBieu.bllSuKienTinChi, append new ones to
' mbllThoiKhoaBieu.listSuKien, and reload with LoadLopTinChi and LoadLich.
Imports ESS.Bussines
Imports ESS.Business
Imports ESS.Objects
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Columns
Imports System.Linq
Imports DevExpress.Utils
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraGrid
Imports DevExpress.XtraEditors.Repository
Imports ESS.DBManager
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors

Partial Public Class lorlaVia_XemVaXepThoiKhoaBieuTheoLopPhamVi
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Changing luID_khoa clears every narrower choice. luKhoa_hoc and luID_chuyen_nganh are
    ''' refilled for the new value and their fields reset to 0, and luLop is refilled with 0 for
    ''' both, so it lists the classes of the whole selection. A non-numeric value, such as a cleared
    ''' lookup, leaves every field as it was.
    ''' </summary>
    Private Sub luID_khoa_EditValueChanged(sender As Object, e As EventArgs) Handles luID_khoa.EditValueChanged
        Try
            If IsNumeric(luID_khoa.EditValue) Then
                mID_khoa = luID_khoa.EditValue
                FillLuKhoahoc(luKhoa_hoc, mID_he, mID_khoa)
                mKhoa_hoc = 0
                FillLuChuyenNganh(luID_chuyen_nganh, mID_he, mID_khoa, 0)
                mID_chuyen_nganh = 0
                FillLockUpEditLopTKB(luLop, mID_he, mID_khoa, 0, 0, mID_co_so, Hoc_ky, Nam_hoc)
                ' "-1" means no class is chosen, so AddPhamvi adds no ID_lop clause for it.
                mID_lops = "-1"
                LoadLopTinChi()
            End If
        Catch ex As Exception
            ThongBao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Unlike the luID_khoa handler, this one keeps its own list as it is and passes the chosen
    ''' value into the luLop refill. luKhoa_hoc is still refilled and mKhoa_hoc reset to 0.
    ''' </summary>
    Private Sub luID_chuyen_nganh_EditValueChanged(sender As Object, e As EventArgs) Handles luID_chuyen_nganh.EditValueChanged
        Try
            If IsNumeric(luID_chuyen_nganh.EditValue) Then
                mID_chuyen_nganh = luID_chuyen_nganh.EditValue
                FillLuKhoahoc(luKhoa_hoc, mID_he, mID_khoa)
                mKhoa_hoc = 0
                FillLockUpEditLopTKB(luLop, mID_he, mID_khoa, 0, mID_chuyen_nganh, mID_co_so, Hoc_ky, Nam_hoc)
                mID_lops = "-1"
                LoadLopTinChi()
            End If
        Catch ex As Exception
            ThongBao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' luKhoa_hoc is the last filter before luLop, so only the class list and mID_lops are reset,
    ''' and every other field is passed with its current value.
    ''' </summary>
    Private Sub luKhoa_hoc_EditValueChanged(sender As Object, e As EventArgs) Handles luKhoa_hoc.EditValueChanged
        Try
            If IsNumeric(luKhoa_hoc.EditValue) Then
                mKhoa_hoc = luKhoa_hoc.EditValue
                FillLockUpEditLopTKB(luLop, mID_he, mID_khoa, mKhoa_hoc, mID_chuyen_nganh, mID_co_so, Hoc_ky, Nam_hoc)
                mID_lops = "-1"
                LoadLopTinChi()
            End If
        Catch ex As Exception
            ThongBao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub


    ''' <summary>
    ''' This handler has no Handles clause, so it runs only when attached with AddHandler. It takes
    ''' the editor's value directly as the class list, and any exception from the assignment or from
    ''' LoadLopTinChi is swallowed without a message.
    ''' </summary>
    Private Sub TokenEdit1_EditValueChanged(sender As Object, e As EventArgs)
        Try
            mID_lops = CType(sender, DevExpress.XtraEditors.BaseEdit).EditValue
            LoadLopTinChi()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Returns True while no scope has been built (dsID_lop_pham_vi is Nothing). Otherwise it
    ''' returns True as soon as any given ID is in the scope. An empty list gives False.
    ''' </summary>
    Private Function IsContainPhamVi(listID_lop As List(Of Integer)) As Boolean
        If IsNothing(dsID_lop_pham_vi) Then Return True
        For Each _ID As Integer In listID_lop
            If dsID_lop_pham_vi.Contains(_ID) Then Return True
        Next
        Return False
    End Function

    ''' <summary>
    ''' Returns True when the user has no ID_khoa or no ID_Bomon, or when dtPhamViMonDay lists the
    ''' subject. Otherwise the subject's row in mdtMon must have its ID_khoa in the comma list
    ''' ID_khoas and its ID_bm in ID_bms, and a subject missing from mdtMon also passes. Example:
    ''' ID_khoas "3,5" and ID_bms "12" against a row with ID_khoa 5 and ID_bm 7 give False.
    ''' </summary>
    Private Function IsKhoaBoMon(ID_mon As Integer) As Boolean
        Dim _ID_bms As String = ID_bms
        Dim _ID_khoas As String = ID_khoas

        Dim _IsKhoaBoMon As Boolean = False
        If gobjUser.ID_khoa = 0 Or gobjUser.ID_Bomon = 0 Then Return True
        If Not IsNothing(gobjUser.dtPhamViMonDay) Then
            If gobjUser.dtPhamViMonDay.Select(String.Format("ID_mon = {0}", ID_mon)).Length > 0 Then Return True
        End If


        Dim r As DataRow() = mdtMon.Select("ID_mon='" & ID_mon & "'")
        If r.Length > 0 Then
            Dim _ID_khoa As String = r(0).Item("ID_khoa").ToString
            Dim _ID_bm As String = r(0).Item("ID_bm").ToString


            ' Split compares whole pieces of text, so "5" matches an entry in "3,5" but does not
            ' match "15".
            If Not ID_khoas.Split(",").Contains(_ID_khoa) Then Return False
            If Not ID_bms.Split(",").Contains(_ID_bm) Then Return False
        End If
        Return True
    End Function
    ''' <summary>
    ''' Builds the set of class IDs in the current scope from the filter fields. If dtLopHanhChinh
    ''' is Nothing, dsID_lop_pham_vi keeps its previous value.
    ''' </summary>
    Private Sub AddPhamvi()
        If IsNothing(dtLopHanhChinh) Then Exit Sub

        ' The "1=1" seed lets each optional clause start with " AND ". With only mID_he 2 and
        ' mID_khoa 5 set, the filter reads "1=1 AND ID_he=2 AND ID_khoa=5", and a 0 in any field
        ' means no limit on that column.
        Dim sFilter As String = "1=1"
        If mID_co_so <> 0 Then sFilter &= " AND ID_co_so=" & mID_co_so
        If mID_he <> 0 Then sFilter &= " AND ID_he=" & mID_he
        If mID_khoa <> 0 Then sFilter &= " AND ID_khoa=" & mID_khoa
        If mKhoa_hoc <> 0 Then sFilter &= " AND Khoa_hoc=" & mKhoa_hoc
        If mID_chuyen_nganh <> 0 Then sFilter &= " AND ID_chuyen_nganh=" & mID_chuyen_nganh
        If mID_lops IsNot Nothing And mID_lops <> "" And mID_lops <> "-1" Then sFilter &= " AND ID_lop IN (" & mID_lops & ")"

        ' Filtering a copy leaves the DefaultView filter of dtLopHanhChinh itself unchanged.
        Dim dv As DataView = dtLopHanhChinh.Copy.DefaultView
        dv.RowFilter = sFilter

        Dim listID_lop_pham_vi As String = ""
        For i As Integer = 0 To dv.Count - 1
            listID_lop_pham_vi &= dv(i)("ID_lop").ToString & ","
        Next
        ' Removes the trailing comma, so rows 4 and 7 give "4,7," and then "4,7". With no rows the
        ' string stays "", and the split yields one empty entry rather than Nothing, so
        ' IsContainPhamVi no longer takes its all-pass shortcut.
        If listID_lop_pham_vi.Length > 1 Then
            listID_lop_pham_vi = listID_lop_pham_vi.Substring(0, listID_lop_pham_vi.Length - 1)
        End If
        dsID_lop_pham_vi = listID_lop_pham_vi.Split(",")
    End Sub

    ''' <summary>
    ''' Turns all six scope lookups on or off together; any exception is ignored.
    ''' </summary>
    Private Sub SetEnabledPhamVi(Value As Boolean)
        Try
            luID_co_so.Enabled = Value
            luID_he.Enabled = Value
            luID_khoa.Enabled = Value
            luID_chuyen_nganh.Enabled = Value
            luKhoa_hoc.Enabled = Value
            luLop.Enabled = Value
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' This handler has no Handles clause, so it runs only when attached with AddHandler. Only
    ''' while tsKiemTraPhongTheoSuKienDangChon is checked does it shade a cell gray, and only when
    ''' the cell is in a visible column whose field name contains "T." and shows any text.
    ''' </summary>
    Private Sub grvPhongHoc_RowCellStyle(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellStyleEventArgs)
        Try

            If tsKiemTraPhongTheoSuKienDangChon.Checked = True Then
                Dim view As DevExpress.XtraGrid.Views.Grid.GridView = CType(sender, DevExpress.XtraGrid.Views.Grid.GridView)

                If e.Column.Visible And e.Column.FieldName.Contains("T.") Then
                    Dim phongStr As String = view.GetRowCellDisplayText(e.RowHandle, view.Columns(e.Column.FieldName.ToString))
                    If phongStr <> String.Empty Then
                        e.Appearance.BackColor = Color.LightGray
                        e.Appearance.BackColor2 = Color.LightGray
                    End If

                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Shades a row when its Tiet is above mTietCuoiSang + 1 and at most mTietCuoiChieu + 1. With 5
    ''' and 10 that is Tiet 7 through 11, while Tiet 6 stays plain. A missing or non-numeric Tiet
    ''' leaves the row unstyled.
    ''' </summary>
    Private Sub grvLichBanCua1Phong_RowCellStyle(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellStyleEventArgs) Handles grvLichBanCua1Phong.RowCellStyle
        Try
            Dim mView As GridView
            mView = CType(sender, GridView)
            If IsNothing(mView.DataSource) Then Exit Sub
            If IsNothing(mView.GetRowCellValue(e.RowHandle, "Tiet")) Then Exit Sub
            Dim strTiet As String = mView.GetRowCellValue(e.RowHandle, "Tiet").ToString()
            If IsNumeric(strTiet) Then
                If CType(strTiet, Double) > mTietCuoiSang + 1 And CType(strTiet, Double) <= mTietCuoiChieu + 1 Then
                    e.Appearance.BackColor = Color.LightGray
                    e.Appearance.BackColor2 = Color.LightGray
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Applies the same shading rule as grvLichBanCua1Phong_RowCellStyle, here to
    ''' grvLichMotGiaoVien.
    ''' </summary>
    Private Sub grvLichMotGiaoVien_RowCellStyle(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellStyleEventArgs) Handles grvLichMotGiaoVien.RowCellStyle
        Try
            Dim mView As GridView
            mView = CType(sender, GridView)
            If IsNothing(mView.DataSource) Then Exit Sub
            If IsNothing(mView.GetRowCellValue(e.RowHandle, "Tiet")) Then Exit Sub
            Dim strTiet As String = mView.GetRowCellValue(e.RowHandle, "Tiet").ToString()
            If IsNumeric(strTiet) Then
                If CType(strTiet, Double) > mTietCuoiSang + 1 And CType(strTiet, Double) <= mTietCuoiChieu + 1 Then
                    e.Appearance.BackColor = Color.LightGray
                    e.Appearance.BackColor2 = Color.LightGray
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Together with the GroupRowCollapsing handler below, this keeps every group of grvSuKien
    ''' open: groups are expanded after each regrouping, and any collapse is refused.
    ''' </summary>
    Private Sub grvSuKien_EndGrouping(sender As Object, e As EventArgs) Handles grvSuKien.EndGrouping
        Try
            Dim grvSuKien As GridView = sender
            grvSuKien.ExpandAllGroups()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub grvSuKien_GroupRowCollapsing(sender As Object, e As RowAllowEventArgs) Handles grvSuKien.GroupRowCollapsing
        Try
            e.Allow = False
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Opens frmLichPhanBoMonHoc for the focused session, found in mListSuKien by its ID cell. If
    ''' no session has that ID, nothing opens.
    ''' </summary>
    Private Sub RepositoryItemButtonEdit1_Click(sender As Object, e As EventArgs) Handles RepositoryItemButtonEdit1.Click
        Try
            Dim _ID_su_kien As Integer = grvSuKien.GetFocusedRowCellValue("ID")

            Dim _Su_kien As Su_kienModel = mListSuKien.Where(Function(x) x.ID = _ID_su_kien).FirstOrDefault()
            If Not IsNothing(_Su_kien) Then
                Dim frm As New frmLichPhanBoMonHoc(_Su_kien.Ten_mon, _Su_kien.ID_mon, mKy_dang_ky, _Su_kien.Tu_tuan)
                frm.ShowDialog()
            End If

        Catch ex As Exception
            ThongBao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub grvSuKien_RowCellStyle(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellStyleEventArgs) Handles grvSuKien.RowCellStyle
        'Nếu số tiết đã xếp vượt quá tổng số tiết thì tô màu
        Dim _Tong_tiet As Integer = Convert.ToInt32(grvSuKien.GetRowCellValue(e.RowHandle, "Tong_tiet"))
        ' Convert.ToInt32 turns Nothing into 0.
        Dim _So_tiet_da_xep As Integer = Convert.ToInt32(grvSuKien.GetRowCellValue(e.RowHandle, "So_tiet_da_xep"))
        If _Tong_tiet < _So_tiet_da_xep Then
            ' Only the two count cells are colored, for example Tong_tiet 30 with So_tiet_da_xep
            ' 32. Equal counts stay plain.
            If e.Column.FieldName = "Tong_tiet" Or e.Column.FieldName = "So_tiet_da_xep" Then e.Appearance.BackColor = Color.LightCoral
        End If

    End Sub

    ''' <summary>
    ''' This handler has no Handles clause. It passes the whole mListSuKien and the range mTu_tuan
    ''' to mDen_tuan to frmPhanBo.
    ''' </summary>
    Private Sub btnPhanBo_Click(sender As Object, e As EventArgs)
        Dim frm As New frmPhanBo(mListSuKien, mTu_tuan, mDen_tuan)
        frm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Splits the focused session at a chosen week into two stored sessions. It needs the schedule
    ''' unlocked and Sua permission, and a session with either week field blank is skipped without a
    ''' message.
    ''' </summary>
    Private Sub btnMnNgatSuKien_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnMnNgatSuKien.ItemClick
        Try
            If Locked Then
                ThongBao("Lịch học đã bị khóa, bạn chỉ có thể xếp giáo viên. Vui lòng mở khóa để có thể thay đổi lịch học.", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            If Not mQuyen.Sua Then
                ThongBao("Bạn chưa được phân quyền chức năng này", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            If grvSuKien.GetFocusedDataRow()("Tu_tuan").ToString <> "" And grvSuKien.GetFocusedDataRow()("Den_tuan").ToString <> "" Then
                Dim Tu_tuan_ As Integer = grvSuKien.GetFocusedDataRow()("Tu_tuan")
                Dim Den_tuan_ As Integer = grvSuKien.GetFocusedDataRow()("Den_tuan")
                ' Ranges where Den_tuan is at most one more than Tu_tuan are refused, so 3 to 5 is
                ' the shortest range accepted.
                If Den_tuan_ - Tu_tuan_ <= 1 Then
                    ThongBao("Sự kiện này quá ngắn để ngắt, bạn có thể sử dụng chức năng sao chép", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    Exit Sub
                End If

                Dim result As DialogResult = MessageBox.Show("Bạn có muốn ngắt tiến độ buổi học cho lớp tín chỉ này ?", "Lưu ý",
                                     MessageBoxButtons.YesNo, MessageBoxIcon.Information)
                If (result = DialogResult.Yes) Then
                    Dim strTuan_ngat As String = InputBox("Nhập tuần muốn ngắt", "Nhập")
                    If (IsNumeric(strTuan_ngat)) Then  'Bắt buộc phải là số
                        ' Example: for the range 1 to 10, entering 4 keeps this session on weeks 1
                        ' to 4 and creates a new one for weeks 5 to 10. Entering 10 is refused.
                        Dim tuan_ngat As Integer = CInt(strTuan_ngat)
                        ' The split week may equal the start of the range but must be before its end.
                        If tuan_ngat >= Tu_tuan_ And tuan_ngat < Den_tuan_ Then  'Tuần phải nằm trong phạm vi'
                            'Khi thay đổi ngày phải update lại tuần'
                            'Lấy DB, update xong sửa lại list phần trên'
                            ' The focused row's session, whose weeks were read above; mID is cleared
                            ' when the detail panel is hidden.
                            Dim idThayDoi As Integer = grvSuKien.GetFocusedDataRow()("ID")
                            ' The model in mListSuKien is shortened in place and saved with
                            ' mNam_hoc before the new part is inserted, so the stored original
                            ' ends at tuan_ngat.
                            Dim suKienThayDoi As Su_kienModel = mListSuKien.Where(Function(x) x.ID = idThayDoi).FirstOrDefault()
                            suKienThayDoi.Den_tuan = tuan_ngat
                            suKienThayDoi.Den_tuan_trong_dot = tuan_ngat
                            mbllThoiKhoaBieu.bllSuKienTinChi.Update(suKienThayDoi, mNam_hoc)
                            mbllThoiKhoaBieu.bllSuKienTinChi.ConvertToTuanInDB(suKienThayDoi)
                            ' Counting the sessions that share ID_lop, ID_lop_tin_chi and ID_mon
                            ' gives the new part the next Buoi_so; with 3 such sessions it becomes
                            ' 4.
                            Dim lstSuKien As List(Of Su_kienModel) = mListSuKien.Where(Function(x) x.ID_lop = suKienThayDoi.ID_lop And
                                                                          x.ID_lop_tin_chi = suKienThayDoi.ID_lop_tin_chi And
                                                                          x.ID_mon = suKienThayDoi.ID_mon).ToList()
                            'Tạo 1 sự kiện mới từ sự kiện trước'
                            Dim sk As Su_kienModel = suKienThayDoi.Copy
                            sk.Buoi_so = lstSuKien.Count + 1
                            sk.Thu = suKienThayDoi.Thu
                            sk.Tiet = suKienThayDoi.Tiet
                            ' Unlike an added session, this part keeps the original's Thu, Tiet,
                            ' room, teacher and ID_co_so and is marked isXep True. Its weeks run
                            ' from tuan_ngat + 1 to the old Den_tuan.
                            sk.isXep = True
                            sk.Tu_tuan = tuan_ngat + 1
                            sk.Tu_tuan_trong_dot = tuan_ngat + 1
                            sk.Den_tuan = Den_tuan_
                            sk.Den_tuan_trong_dot = Den_tuan_
                            sk.ID_phong = suKienThayDoi.ID_phong
                            sk.So_phong = suKienThayDoi.So_phong
                            sk.ID_cb = suKienThayDoi.ID_cb
                            sk.Ma_cb = suKienThayDoi.Ma_cb
                            sk.Ho_ten = suKienThayDoi.Ho_ten
                            sk.ID_co_so = suKienThayDoi.ID_co_so
                            ' Insert returns the stored ID, which replaces the copied one before
                            ' the model is added to mbllThoiKhoaBieu.listSuKien. The two grids are
                            ' then reloaded.
                            sk.ID = mbllThoiKhoaBieu.bllSuKienTinChi.Insert(sk)
                            mbllThoiKhoaBieu.bllSuKienTinChi.ConvertToTuanInDB(sk)
                            mbllThoiKhoaBieu.listSuKien.Add(sk)
                            LoadLopTinChi()
                            LoadLich()
                        Else
                            ThongBao("Tuần nhập phải lớn hơn hoặc bằng tuần bắt đầu và nhỏ hơn tuần kết thúc", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                        End If

                    Else
                        ThongBao("Tuần phải là số", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                        Exit Sub
                    End If

                End If
            End If
        Catch ex As Exception
            ThongBao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Adds Sl sessions copied from the session whose ID is mID. It needs the schedule unlocked and
    ''' Them permission.
    ''' </summary>
    Private Sub btnMnThemSuKien_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnMnThemSuKien.ItemClick
        Try
            If Locked Then
                ThongBao("Lịch học đã bị khóa, bạn chỉ có thể xếp giáo viên. Vui lòng mở khóa để có thể thay đổi lịch học.", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            If Not mQuyen.Them Then
                ThongBao("Bạn chưa được phân quyền chức năng này", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If

            Dim result1 As DialogResult = MessageBox.Show("Bạn có muốn tạo thêm buổi học cho lớp tín chỉ này ?", "Lưu ý",
                                     MessageBoxButtons.YesNo, MessageBoxIcon.Information)
            If (result1 = DialogResult.Yes) Then
                ' The entry is converted to Integer. A non-numeric entry fails here, nothing is added
                ' and the Catch shows the error. A value of 0 or less adds nothing.
                Dim Sl As Integer = InputBox("Nhập số lượng sự kiện muốn thêm", "Nhập số lượng", "1")
                For i As Integer = 0 To Sl - 1
                    ' The source session and the count of its related sessions are looked up again
                    ' on every pass. If mID matches no session, suKienGoc is Nothing, the next
                    ' line throws, and the Catch ends the loop with its message.
                    Dim suKienGoc As Su_kienModel = mListSuKien.Where(Function(x) x.ID = mID).FirstOrDefault()

                    Dim lstSuKien As List(Of Su_kienModel) = mListSuKien.Where(Function(x) x.ID_lop = suKienGoc.ID_lop And
                                                                          x.ID_lop_tin_chi = suKienGoc.ID_lop_tin_chi And
                                                                          x.ID_mon = suKienGoc.ID_mon).ToList()
                    Dim sk As Su_kienModel = suKienGoc.Copy
                    sk.Buoi_so = lstSuKien.Count + 1
                    ' The copy gets Thu and Tiet -1 and isXep False, so unlike a split part it has
                    ' no slot. Its weeks, years, dates and ID_co_so follow the original.
                    sk.Thu = -1
                    sk.Tiet = -1
                    sk.isXep = False
                    sk.Tu_tuan = suKienGoc.Tu_tuan
                    sk.Den_tuan = suKienGoc.Den_tuan
                    sk.Tu_nam = suKienGoc.Tu_nam
                    sk.Den_nam = suKienGoc.Den_nam
                    sk.Tu_ngay = suKienGoc.Tu_ngay
                    sk.Den_ngay = suKienGoc.Den_ngay
                    sk.ID_co_so = suKienGoc.ID_co_so

                    ' Each copy is stored with InsertVALLALIN, converted and appended, and the
                    ' grids are reloaded inside the loop, so every added session is saved and
                    ' shown before the next one is made.
                    sk.ID = mbllThoiKhoaBieu.bllSuKienTinChi.InsertVALLALIN(sk)
                    mbllThoiKhoaBieu.bllSuKienTinChi.ConvertToTuanInDB(sk)
                    mbllThoiKhoaBieu.listSuKien.Add(sk)
                    LoadLopTinChi()
                    LoadLich()
                Next
            End If
        Catch ex As Exception
            ThongBao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

End Class
