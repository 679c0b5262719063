' Handles the filter and context-menu events of the class-section planning form. The He, Khoa,
' Chuyên ngành and Khóa học combos form a cascade: each one refills the lists below it, resets
' their stored IDs and then reloads the grid once through RefreshData. The mLoader flag is shared
' by all four handlers and keeps one change from setting off the others while lists are refilled.
' Right-clicking a grid row opens PopupMenu1, whose items split practice groups, view or generate
' timetable events for the focused row, or show the schedule of the single class picked in
' cmdThucTap.
Imports DevExpress.XtraGrid.Views.Base
Imports ESS.Bussines
Imports ESS.Objects
Imports ESSConnect
Partial Public Class frmMoLopVaPhanPhong
    Inherits System.Windows.Forms.Form

    'Giáo viên


    Private Sub cmbHe_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbHe.SelectedIndexChanged
        ' mLoader is cleared before refilling, because each Fill call can raise
        ' SelectedIndexChanged on the lower combos, and those handlers return at once while it is
        ' False. It is set back to True just before the single RefreshData call.
        Try
            If mLoader Then
                mLoader = False
                ' A non-numeric SelectedValue, such as no selection or a placeholder item, is
                ' stored as 0. IIf evaluates both branches, but reading SelectedValue twice does
                ' no harm.
                mID_he = IIf(IsNumeric(cmbHe.SelectedValue), cmbHe.SelectedValue, 0)
                FillKhoa(cmbKhoa, mID_he, 0)
                mID_khoa = 0
                FillKhoahoc(cmbKhoaHoc, mID_he, 0)
                mKhoa_hoc = 0
                FillChuyenNganh(cmbChuyenNganh, mID_he, 0, 0)
                mID_chuyen_nganh = 0
                FillLop(cmdThucTap, mID_he, 0, 0, 0, 0)
                mID_lops = ""
                Me.cmdThucTap.EditValue = Nothing
                cmdThucTap.ResetText()
                mLoader = True
                RefreshData()
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Keeps mID_he, refilles the course, major and class lists filtered by the new faculty, and
    ''' clears their IDs.
    ''' </summary>
    Private Sub cmbKhoa_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbKhoa.SelectedIndexChanged
        Try
            If mLoader Then
                mLoader = False
                mID_khoa = IIf(IsNumeric(cmbKhoa.SelectedValue), cmbKhoa.SelectedValue, 0)
                FillKhoahoc(cmbKhoaHoc, mID_he, mID_khoa)
                mKhoa_hoc = 0
                FillChuyenNganh(cmbChuyenNganh, mID_he, mID_khoa, 0)
                mID_chuyen_nganh = 0
                FillLop(cmdThucTap, mID_he, mID_khoa, 0, 0, 0)
                mID_lops = ""
                Me.cmdThucTap.EditValue = Nothing
                cmdThucTap.ResetText()
                mLoader = True
                RefreshData()
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' The course list is refilled from he and faculty only, so a major change resets mKhoa_hoc to
    ''' 0. The class list is then filtered by the major, with the course at 0.
    ''' </summary>
    Private Sub cmbChuyenNganh_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbChuyenNganh.SelectedIndexChanged
        Try
            If mLoader Then
                mLoader = False
                mID_chuyen_nganh = IIf(IsNumeric(cmbChuyenNganh.SelectedValue), cmbChuyenNganh.SelectedValue, 0)
                FillKhoahoc(cmbKhoaHoc, mID_he, mID_khoa)
                mKhoa_hoc = 0
                FillLop(cmdThucTap, mID_he, mID_khoa, mKhoa_hoc, mID_chuyen_nganh, 0)
                mID_lops = ""
                Me.cmdThucTap.EditValue = Nothing
                cmdThucTap.ResetText()
                mLoader = True
                RefreshData()
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub


    ''' <summary>
    ''' Changing the course only affects the class list, which is filtered by every ID chosen above
    ''' it.
    ''' </summary>
    Private Sub cmbKhoaHoc_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbKhoaHoc.SelectedIndexChanged
        Try
            If mLoader Then
                mLoader = False
                mKhoa_hoc = IIf(IsNumeric(cmbKhoaHoc.SelectedValue), cmbKhoaHoc.SelectedValue, 0)
                FillLop(cmdThucTap, mID_he, mID_khoa, mKhoa_hoc, mID_chuyen_nganh, 0)
                mID_lops = ""
                Me.cmdThucTap.EditValue = Nothing
                cmdThucTap.ResetText()
                mLoader = True
                RefreshData()
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' This handler does not check mLoader. mID_lops is a comma-separated list of the classes
    ''' ticked in cmdThucTap, and the schedule viewer below relies on that format.
    ''' </summary>
    Private Sub cmbLop_EditValueChanged(sender As Object, e As EventArgs) Handles cmdThucTap.EditValueChanged
        Try
            mID_lops = GetSelected(cmdThucTap)
            RefreshData()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub tabGiaoVien_TabIndexChanged(sender As Object, e As EventArgs) Handles tabGiaoVien.TabIndexChanged
    End Sub

    ''' <summary>
    ''' Switching tab pages replays the focused-row handler with Nothing arguments, so the newly
    ''' shown page reloads its data for the row already focused.
    ''' </summary>
    Private Sub tabGiaoVien_SelectedPageChanged(sender As Object, e As DevExpress.XtraBars.Navigation.SelectedPageChangedEventArgs) Handles tabGiaoVien.SelectedPageChanged
        Try
            bgrvDanhSach_FocusedRowChanged(Nothing, Nothing)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub frmMoLopVaPhanPhong_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Delete is passed to HandleCombo_Delkey with the whole form.
        If e.KeyCode = Keys.Delete Then HandleCombo_Delkey(Me)
    End Sub


    Private Sub ckPhamVi_CheckedChanged(sender As Object, e As EventArgs) Handles ckPhamVi.CheckedChanged
        RefreshData()
    End Sub


    ''' <summary>
    ''' Toggles the lock on the current registration period (mKy_dang_ky), then notifies every
    ''' lecturer in dtGiaoVienMain. The inner Catch swallows errors without a message, and the outer
    ''' Finally makes sure the wait form is closed on every path.
    ''' </summary>
    Private Sub btnKhoa_Click(sender As Object, e As EventArgs) Handles btnKhoa.Click
        Try
            Try
                ' Only a fixed list of account names may use the button. The name is lower-cased
                ' before it is compared.
                If Not "quaverex,admin,admindnu".Split(",").Contains(gobjUser.UserName.ToLower) Then
                    Thongbao("Vui lòng liên hệ với tài khoản admin hoặc đơn vị phần mềm", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    Exit Sub
                End If
                Dim mcheckLock = GetLockKyDangKy(mKy_dang_ky)
                If Not mcheckLock Then
                    If DialogResult.No = MessageBox.Show("Khi khóa dữ liệu này, bạn sẽ không thể mở khóa. Trong trường hợp muốn mở khóa, vui lòng liên hệ đơn vị phần mềm. Vui lòng kiểm tra kỹ dữ liệu trước khi khóa số liệu. Bạn có muốn khóa ?", "Lưu ý", MessageBoxButtons.YesNo, MessageBoxIcon.Question) Then Exit Sub
                Else
                    ' Unlocking is stricter. It needs one exact account name, and this comparison
                    ' is case-sensitive, unlike the one above.
                    If gobjUser.UserName <> "quaverex" Then
                        Thongbao("Vui lòng liên hệ với đơn vị phần mềm để mở khóa dữ liệu này", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                        Exit Sub
                    End If
                    If DialogResult.No = MessageBox.Show("Bạn có muốn mở khóa dữ liệu này ?", "Lưu ý", MessageBoxButtons.YesNo, MessageBoxIcon.Question) Then Exit Sub
                End If
                SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
                SplashScreenManager.Default.SetWaitFormDescription("Đang xử lý ....")
                ' Example: if the period is unlocked (False), the value flips to True.
                ' Boolean.ToString then writes the string 'True' into lock_ds_lop, and the
                ' notification title begins with "Khóa".
                mcheckLock = Not mcheckLock
                Dim sSQL As String = "Update plan_hockydangky_tc SET lock_ds_lop='" & mcheckLock.ToString & "' WHERE Ky_dang_ky=" & mKy_dang_ky
                Connect.Execute(sSQL)
                SaveLog(LoaiSuKien.Sua, gobjUser.UserName & IIf(mcheckLock, " khóa", " mở khóa") & " dữ liệu lớp tín chỉ.")


                Dim params As New NotificationParam
                params.Hoc_ky = cmbHocKy.Text
                params.Nam_hoc = cmbNamHoc.Text
                ' Ky_dang_ky is set only when the period picker holds a number. The params object
                ' is serialized to JSON and stored as the notification's Param.
                If IsNumeric(luDot.EditValue) Then params.Ky_dang_ky = luDot.EditValue

                'gửi thông báo
                Dim _noti As New Notification
                _noti.Tieu_de = IIf(mcheckLock, "Khóa", "Mở khóa") & " thời khoá biểu"
                _noti.Noi_dung = String.Format("Thời khoá biểu học kỳ {0} năm học {1} đợt {2} đã được quản trị {3}.", cmbHocKy.Text, cmbNamHoc.Text, luDot.Text, IIf(mcheckLock, "khóa", "mở khóa"))
                _noti.Url = ESS.Objects.Url.App_TKB
                _noti.Param = Newtonsoft.Json.JsonConvert.SerializeObject(params)
                Dim ID_notification = NotificationInsert(_noti)

                ' Receivers are added only when NotificationInsert returned a positive ID. One
                ' receiver is added per row of dtGiaoVienMain, keyed by ID_cb, and the wait form
                ' shows progress as i+1 out of the total.
                If ID_notification > 0 Then
                    For i = 0 To dtGiaoVienMain.Rows.Count - 1
                        SplashScreenManager.Default.SetWaitFormDescription($"Gửi thông báo: {i + 1}/{dtGiaoVienMain.Rows.Count}")
                        NotificationReceiverInsert(dtGiaoVienMain.Rows(i)("ID_cb"), _noti)
                    Next
                End If

                SplashScreenManager.CloseForm(False)
                ' Re-runs the period-change handler so the form picks up the new lock state.
                luDot_EditValueChanged(Nothing, Nothing)
            Catch ex As Exception

            End Try
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    Private Sub btnTach_Click(sender As Object, e As EventArgs)
    End Sub


    Private Sub bgrvDanhSach_MouseUp(sender As Object, e As MouseEventArgs) Handles bgrvDanhSach.MouseUp
        Try
            If e.Button = MouseButtons.Right Then
                Dim mIndex = bgrvDanhSach.FocusedRowHandle
                Dim mRowView As DataRowView = bgrvDanhSach.GetFocusedRow()
                ' Nothing happens for an empty grid area or the new-item row.
                If mRowView Is Nothing OrElse mRowView.IsNew Then Exit Sub
                ' Xét các menu
                If mIndex >= 0 Then
                    PopupMenu1.ShowPopup(BarManager1, New Point(MousePosition.X, MousePosition.Y))
                Else
                    PopupMenu1.HidePopup()
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnXoaLopTinChi_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnXoaLopTinChi.ItemClick
    End Sub

    Private Sub btnChiaNhomThucHanh_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnChiaNhomThucHanh.ItemClick
        Try
            ' Each column is cast straight from the focused DataRow. A DBNull or missing focused
            ' row throws, and the Catch shows that as a message.
            Dim mID_lop_tc As Integer = CType((bgrvDanhSach.GetFocusedDataRow()("ID_lop_tc")), Integer)
            Dim mID_lop_lt As Integer = CType((bgrvDanhSach.GetFocusedDataRow()("ID_lop_lt")), Integer)
            Dim mTen_lop_tc As String = CType(bgrvDanhSach.GetFocusedDataRow()("Ten_lop_tc"), String)
            Dim mTen_mon As String = CType(bgrvDanhSach.GetFocusedDataRow()("Ten_mon"), String)
            Dim mSon_nhom As Integer = CType(bgrvDanhSach.GetFocusedDataRow()("So_nhom"), Integer)

            ' A row with ID_lop_lt > 0 is a practice group of some theory class. Groups can only
            ' be split from the theory class itself, where ID_lop_lt is 0 or less.
            If mID_lop_lt > 0 Then
                MessageBox.Show("Vui lòng chọn lớp lý thuyết để chia nhóm thực hành", "Bạn đang chọn nhóm thực hành", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            Dim frm As New frmChiNhomTH(mTen_mon, mTen_lop_tc, mSon_nhom)
            frm.ShowDialog()
            ' The dialog sets Tag to True to confirm. Only then are the new group count and copy
            ' options saved through plan.Edit_Nhom and the grid reloaded.
            If CType(frm.Tag, Boolean) Then
                plan.Edit_Nhom(mID_lop_tc, frm.mSo_nhom, frm.ChoPhepSaoChepSuKien, frm.ChoPhepSaoChepDangKy, frm.RuleOrderBy)
                Me.btnReload_Click(Nothing, Nothing)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub btnKiemTraSuKien_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnKiemTraSuKien.ItemClick
        Try
            Dim mID_lop_tc As Integer = CType((bgrvDanhSach.GetFocusedDataRow()("ID_lop_tc")), Integer)
            ' Thu + 0 and Tiet + 0 force the day and period columns to numbers. The last argument
            ' passed to SelectTable is 5 * 60 = 300.
            Dim dt = Connect.SelectTable(" SELECT a.ID, c.Ma_cb, c.Ho_ten, b.So_phong, f.ID_mon, f.Ky_hieu, f.Ten_mon, (a.Thu + 0) AS Thu, (a.Tiet +0) AS Tiet, a.So_tiet, a.Tu_tuan, a.Den_tuan, a.Da_xep_lich AS isLocked " _
& " FROM PLAN_SukiensTinChi_TC a" _
& " LEFT JOIN  dmPhongHoc b ON b.ID_phong = a.ID_phong" _
& " LEFT JOIN   PLAN_GiaoVien c ON CONVERT(NVARCHAR(36),c.ID_cb) = a.ID_cb" _
& " JOIN  PLAN_LopTinChi_TC d ON d.ID_lop_tc = a.ID_lop_tc" _
& " JOIN  PLAN_MonTinChi_TC e ON e.ID_mon_tc = d.ID_mon_tc" _
& " JOIN  dmMonHoc f ON f.ID_mon = e.ID_mon " _
& " WHERE a.ID_lop_tc =" & mID_lop_tc, False, 5 * 60)
            If dt.Rows.Count > 0 Then
                Dim frm As New lorlaVia_ViewTkbLop(dt, "Môn : " & bgrvDanhSach.GetFocusedDataRow()("Ten_mon") & " - Lớp tín chỉ: " & bgrvDanhSach.GetFocusedDataRow()("Ten_lop_tc"))
                frm.StartPosition = FormStartPosition.CenterScreen
                frm.ShowDialog()
            Else
                ' A class with no events goes straight to the add-event flow for the same focused
                ' row.
                btnThemSuKien_ItemClick(Nothing, Nothing)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub btnThemSuKien_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnThemSuKien.ItemClick
        Try
            Dim mID_lop_tc As Integer = CType((bgrvDanhSach.GetFocusedDataRow()("ID_lop_tc")), Integer)
            Dim mID_phong As Integer = CType((bgrvDanhSach.GetFocusedDataRow()("ID_phong")), Integer)
            Dim mID_cb As String = CType(bgrvDanhSach.GetFocusedDataRow()("ID_cb"), String)
            If MessageBox.Show("Bạn có muốn thêm sự kiện cho lớp này không ?", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                Dim busness As New ESS.Bussines.MonTinChi_Bussines
                ' The default answer is mTu_tuan & "- " & mDen_tuan, for example "1- 15".
                ' Split("-") then gives "1" and " 15" as the from and to weeks, and any part after
                ' a second dash is ignored.
                Dim mGiai_doan = InputBox("Nhập từ tuần đến tuần", "Nhập", mTu_tuan & "- " & mDen_tuan)
                ' An empty or non-numeric answer, including Cancel, makes the Integer conversion
                ' throw, and the Catch reports the error. The defaults are 5 periods and 1 session
                ' per week.
                Dim SoTiet As Integer = InputBox("Nhập số tiết / tuần", "Nhập", "5")
                Dim SoBuoi As Integer = InputBox("Nhập số buổi / tuần", "Nhập", "1")
                ' And evaluates both sides. The check only requires a dash somewhere in the text,
                ' so the week strings go to Giai_doan unchanged.
                If mGiai_doan.Length > 0 And mGiai_doan.Contains("-") Then
                    Dim lstGiai_doan As New List(Of Giai_doan)({New Giai_doan(mGiai_doan.Split("-")(0), mGiai_doan.Split("-")(1), String.Empty)})
                    busness.SinhSuKienTuDongTuLopTinChi(mID_lop_tc, lstGiai_doan, SoTiet, SoBuoi, mID_phong, mID_cb)
                Else
                    Thongbao("Dữ liệu nhập không đúng định dạng", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End If
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub btnXemLichLopHanhChinh_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnXemLichLopHanhChinh.ItemClick
        Try
            If mID_lops = "" Then
                Thongbao("Chưa chọn lớp", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            ' The query below matches one class ID, so a comma, which means more than one class is
            ' ticked, is rejected.
            If mID_lops.Contains(",") Then
                Thongbao("Bạn chỉ chọn 1 lớp", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub

            End If
            ' dbo.SplitString breaks each event's ID_lops column at commas. An event is returned
            ' when the chosen class ID is one of those pieces, and single quotes in the ID are
            ' doubled.
            Dim dt = Connect.SelectTable(" SELECT a.ID, c.Ma_cb, c.Ho_ten, b.So_phong, f.ID_mon, f.Ky_hieu, f.Ten_mon, (a.Thu + 0) AS Thu, (a.Tiet +0) AS Tiet, a.So_tiet, a.Tu_tuan, a.Den_tuan, a.Da_xep_lich AS isLocked " _
& " FROM PLAN_SukiensTinChi_TC a" _
& " LEFT JOIN  dmPhongHoc b ON b.ID_phong = a.ID_phong" _
& " LEFT JOIN   PLAN_GiaoVien c ON CONVERT(NVARCHAR(36),c.ID_cb) = a.ID_cb" _
& " JOIN  PLAN_LopTinChi_TC d ON d.ID_lop_tc = a.ID_lop_tc" _
& " JOIN  PLAN_MonTinChi_TC e ON e.ID_mon_tc = d.ID_mon_tc" _
& " JOIN  dmMonHoc f ON f.ID_mon = e.ID_mon " _
& " WHERE '" & mID_lops.Replace("'", "''") & "' IN (SELECT ID_ FROM dbo.SplitString(ID_lops,','))", False, 5 * 60)
            If dt.Rows.Count > 0 Then
                Dim frm As New lorlaVia_ViewTkbLop(dt, "Lớp : " & cmdThucTap.Text)
                frm.StartPosition = FormStartPosition.CenterScreen
                frm.ShowDialog()
            Else
                ' When the class has no events, this falls back to the add-event flow. That flow
                ' uses the grid's focused row, not the class chosen in cmdThucTap.
                btnThemSuKien_ItemClick(Nothing, Nothing)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class
