' Saves the credit-class grid back to the database, generates class names, deletes single classes
' and starts row drags from the teacher and room grids. btnAutoName_Click and grid edits mark rows
' with the Changed flag. btnSave_Click walks the grid's DataTable and writes only those rows:
' first the credit subject, then the credit class, whose dates come from GetDate over the weekly
' plan. The handlers share form state: mKy_dang_ky, mTu_tuan, mDen_tuan, misDataChanged and
' downHitInfo. Dragging works in three steps: MouseDown records a hit, MouseMove starts the drag
' once the pointer leaves the drag rectangle, and DragOver accepts only DataRow payloads.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors
Imports ESS.Bussines
Imports ESS.Objects
Imports DevExpress.XtraGrid
Imports DevExpress.XtraPivotGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.Utils
Imports System.Threading


Partial Public Class frmMoLopVaPhanPhong
    Inherits System.Windows.Forms.Form

#Region "Luu luoi giao vien,phong, cơ sở cho từng môn"

    ''' <summary>
    ''' Builds Ten_lop_tc for each ticked row as Ky_hieu, a dot, the txtTienTo prefix, then STT_Lop
    ''' padded to two digits. For example, Ky_hieu "TOAN1" with prefix "A" gives "TOAN1.A03" for
    ''' STT_Lop 3 and "TOAN1.A12" for 12. Each renamed row is flagged Changed, so btnSave_Click will
    ''' write it.
    ''' </summary>
    Private Sub btnAutoName_Click(sender As Object, e As EventArgs)
        Try

            ' The scroll position and focused row are kept because reassigning DataSource below
            ' can move both.
            Dim topRowIndex As Integer = bgrvDanhSach.TopRowIndex
            Dim focusRowHandle As Integer = bgrvDanhSach.FocusedRowHandle
            Dim mCount_view As Integer = 0
            '--
            Dim dt As DataTable = grcDanhSach.DataSource
            For i As Integer = 0 To dt.Rows.Count - 1
                If dt.Rows(i)("Chon") = "True" Then
                    dt.Rows(i)("Changed") = True
                    mCount_view = mCount_view + 1
                    dt.Rows(i)("Ten_lop_tc") = dt.Rows(i)("Ky_hieu") & "." & txtTienTo.Text &
                    IIf(CDbl(dt.Rows(i)("STT_Lop").ToString) < 10,
                        "0" & dt.Rows(i)("STT_Lop".ToString),
                        dt.Rows(i)("STT_Lop".ToString))
                End If
            Next
            ' With nothing ticked, the user only gets a hint, but the grid is still rebound and
            ' refit.
            If mCount_view = 0 Then
                MessageBox.Show("Vui lòng chọn 1 hoặc nhiều lớp tín chỉ.(Tip: Double click vào lề trái của lưới để chọn tất cả)", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)

            End If
            grcDanhSach.DataSource = dt

            bgrvDanhSach.TopRowIndex = topRowIndex
            bgrvDanhSach.FocusedRowHandle = focusRowHandle
            bgrvDanhSach.BestFitColumns()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub


    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        Try
            ' A locked registration period stops the save before the wait form opens, so no
            ' partial update happens.
            If GetLockKyDangKy(mKy_dang_ky) Then
                Thongbao("Dữ liệu đang được khóa, bạn không thể chỉnh sửa", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If


            SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
            SplashScreenManager.Default.SetWaitFormDescription("Đang khởi tạo dữ liệu...")
            ' Commits a cell still being edited into the DataTable; without this, the last typed
            ' value would not be saved.
            bgrvDanhSach.CloseEditor()
            Threading.Thread.Sleep(50)
            '----------------
            Dim sql As String = "Select ID_mon_tc,ID_mon FROM PLAN_MonTinChi_TC WHERE Ky_dang_ky=" & mKy_dang_ky

            Dim dtMonTinChi As DataTable = ESSConnect.Connect.SelectTable(sql, False, ESSConnect.CacheConnect.CacheExpiryTime.FiveMinutes)

            sql = "Select ltc.* FROM PLAN_LopTinChi_TC ltc JOIN PLAN_MonTinChi_TC mtc On ltc.ID_mon_tc = mtc.ID_mon_tc WHERE mtc.Ky_dang_ky = " & mKy_dang_ky
            Dim dtLopTC As DataTable = ESSConnect.Connect.SelectTable(sql, False, ESSConnect.CacheConnect.CacheExpiryTime.FiveMinutes)

            ' Loads the weekly plan rows for the selected school year, limited to weeks mTu_tuan
            ' through mDen_tuan; GetDate looks up week start dates here. Single quotes in the year
            ' text are doubled for the SQL literal.
            sql = "Select kht.* FROM PLAN_KeHoachTuan kht JOIN PLAN_KeHoachNam khn ON kht.ID_kh = khn.ID_kh WHERE khn.Nam_hoc = '" & cmbNamHoc.Text.Replace("'", "''") & "' AND kht.Tuan_thu >=" & mTu_tuan & " AND kht.Tuan_thu <=" & mDen_tuan
            Dim dtKeHoach As DataTable = ESSConnect.Connect.SelectTable(sql, False, ESSConnect.CacheConnect.CacheExpiryTime.FiveMinutes)

            Dim dt As DataTable = grcDanhSach.DataSource
            Dim mMont As New MonTinChi_Bussines(mKy_dang_ky)

            For i As Integer = 0 To dt.Rows.Count - 1
                ' Shows progress as a percentage of all rows, changed or not; row index 2 of 8
                ' shows 37.5 %.
                SplashScreenManager.Default.SetWaitFormDescription(Math.Round(((i + 1) * 100) / dt.Rows.Count, 2).ToString & " %")
                If dt.Rows(i)("Changed").ToString.ToLower = "true" Then
                    ' Non-numeric cells fall back to defaults: 0 for IDs, and 1 for coefficients
                    ' and credit counts.
                    Dim mID_mon_tc As Object = IIf(IsNumeric(dt.Rows(i)("ID_mon_tc")), dt.Rows(i)("ID_mon_tc"), 0)
                    Dim mID_co_so As Object = IIf(IsNumeric(dt.Rows(i)("ID_co_so")), dt.Rows(i)("ID_co_so"), 0)
                    Dim mHe_so As Double = IIf(IsNumeric(dt.Rows(i)("He_so")), dt.Rows(i)("He_so"), 1)
                    Dim mHe_so_ngoai_gio As Double = IIf(IsNumeric(dt.Rows(i)("He_so_ngoai_gio")), dt.Rows(i)("He_so_ngoai_gio"), 1)
                    Dim mSo_hoc_trinh As Double = IIf(IsNumeric(dt.Rows(i)("So_hoc_trinh")), dt.Rows(i)("So_hoc_trinh"), 1)
                    Dim mSo_hoc_trinh_LT As Double = IIf(IsNumeric(dt.Rows(i)("So_tin_chi_lt")), dt.Rows(i)("So_tin_chi_lt"), 1)
                    Dim mSo_hoc_trinh_TH As Double = IIf(IsNumeric(dt.Rows(i)("So_tin_chi_th")), dt.Rows(i)("So_tin_chi_th"), 1)
                    Dim mKy_hieu_lop_tc As String = dt.Rows(i)("Ky_hieu_lop_tc").ToString

                    'Cập nhật bảng mon tin chi

                    Dim objMon As New ESSMonTinChi
                    objMon.So_hoc_trinh = mSo_hoc_trinh
                    objMon.So_hoc_trinh_lt = mSo_hoc_trinh_LT
                    objMon.So_hoc_trinh_th = mSo_hoc_trinh_TH
                    objMon.He_so = mHe_so
                    objMon.Ky_hieu_lop_tc = mKy_hieu_lop_tc
                    objMon.ID_co_so = mID_co_so
                    ' The subject is updated once per changed row, so when several rows share an
                    ' ID_mon_tc, the values from the last processed row are the ones kept.
                    mMont.CapNhat_ESSMonTinChi(objMon, mID_mon_tc)



                    'Cập nhật lớp tín chỉ
                    Dim mID_cb As String
                    ' An empty teacher cell is stored as 0.
                    If Not String.IsNullOrEmpty(dt.Rows(i)("ID_cb").ToString) Then
                        mID_cb = dt.Rows(i)("ID_cb").ToString

                    Else
                        mID_cb = 0
                    End If

                    ' Loads the existing class by ID_lop_tc, or starts a new object when the ID is
                    ' missing or not found.
                    Dim ltc As ESSLopTinChi = plan.GetLopTinChi(If(IsNumeric(dt.Rows(i)("ID_lop_tc")), dt.Rows(i)("ID_lop_tc"), 0))
                    If IsNothing(ltc) Then ltc = New ESSLopTinChi
                    ' Both dates come from the Tu_ngay column of the plan, so Den_ngay is the
                    ' start date of the end week. A week missing from the plan gives
                    ' DateTime.MinValue.
                    ltc.Tu_ngay = GetDate(dtKeHoach, CInt(dt.Rows(i)("Tu_tuan")))
                    ltc.Den_ngay = GetDate(dtKeHoach, CInt(dt.Rows(i)("Den_tuan")))
                    ltc.Tu_tuan_trong_dot = CInt(dt.Rows(i)("Tu_tuan"))
                    ltc.Tu_tuan = CInt(dt.Rows(i)("Tu_tuan"))
                    ltc.Den_tuan_trong_dot = CInt(dt.Rows(i)("Den_tuan"))
                    ltc.Den_tuan = CInt(dt.Rows(i)("Den_tuan"))
                    ltc.ID_phong = If(IsNumeric(dt.Rows(i)("ID_phong")), dt.Rows(i)("ID_phong"), 0)
                    ltc.So_buoi_tuan = If(IsNumeric(dt.Rows(i)("So_buoi_tuan")), dt.Rows(i)("So_buoi_tuan"), 0)
                    ' Weekly periods are five per session: 3 sessions give 15.
                    ltc.So_tiet_tuan = ltc.So_buoi_tuan * 5
                    ltc.ID_cb = mID_cb
                    ltc.Ten_lop_hp = dt.Rows(i)("Ten_lop_tc").ToString
                    ltc.Ten_lop_tc = dt.Rows(i)("Ten_lop_tc")
                    ltc.So_sv_max = If(IsNumeric(dt.Rows(i)("So_sv_max")), dt.Rows(i)("So_sv_max"), 0)
                    ltc.So_sv_min = If(IsNumeric(dt.Rows(i)("So_sv_min")), dt.Rows(i)("So_sv_min"), 0)
                    ltc.Is_MienHoc = CBool(dt.Rows(i)("Is_MienHoc"))
                    ltc.Tu_nguyen = CBool(dt.Rows(i)("Tu_nguyen"))
                    ltc.He_so_ngoai_gio = If(IsNumeric(dt.Rows(i)("He_so_ngoai_gio")), dt.Rows(i)("He_so_ngoai_gio"), 1)
                    ltc.Ca_hoc = IIf(Not String.IsNullOrEmpty(dt.Rows(i)("Ca_hoc").ToString), dt.Rows(i)("Ca_hoc").ToString, 0)
                    ltc.Loai_lop = IIf(Not String.IsNullOrEmpty(dt.Rows(i)("Loai_lop").ToString), dt.Rows(i)("Loai_lop").ToString, 0)
                    ltc.isLop_chat_luong_cao = IIf(Not String.IsNullOrEmpty(dt.Rows(i)("isLop_chat_luong_cao").ToString), dt.Rows(i)("isLop_chat_luong_cao").ToString, 0)

                    '##Hệ số đường xá
                    If dt.Columns.Contains("HeSoDuongXa") Then
                        ltc.HeSoDuongXa = IIf(IsNumeric(dt.Rows(i)("HeSoDuongXa").ToString), dt.Rows(i)("HeSoDuongXa"), 0)

                    End If

                    '--Nếu tồn tại lớp thì cập nhật, ngược lại thêm mới
                    plan.lps.ConvertToTuanInDB(ltc)
                    ' The class is written only when both enrolment limits are non-negative. And
                    ' evaluates both sides.
                    If ltc.So_sv_max >= 0 And ltc.So_sv_min >= 0 Then
                        mMont.CapNhat_ESSLopTinChi(ltc, ltc.ID_lop_tc)
                    End If
                End If

            Next
            ' Clears the form's unsaved-changes flag only after every row has been processed
            ' without an exception.
            misDataChanged = False
            MessageBox.Show("Cập nhật thành công", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            ' Runs on success and on failure: the wait form is closed and btnReload_Click is
            ' called either way.
            SplashScreenManager.CloseForm(False)
            btnReload_Click(Nothing, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Sets the lock button to the opposite action of the current state: "Mở khóa" when the period
    ''' is locked, "Khóa" otherwise. The lock is read for mKy_dang_ky; tKy_dang_ky is not used.
    ''' </summary>
    Private Sub CheckLock(ByVal tKy_dang_ky As Integer)

        Dim mlock As Object = GetLockKyDangKy(mKy_dang_ky)
        If mlock Then
            btnKhoa.Text = "Mở khóa"
            btnKhoa.Image = My.Resources.unlock
        Else
            btnKhoa.Text = "Khóa"
            btnKhoa.Image = My.Resources.lock
        End If
    End Sub
    ''' <summary>
    ''' Returns Tu_ngay of the first plan row whose Tuan_thu matches the week. With no match,
    ''' Nothing becomes DateTime.MinValue for the DateTime return type.
    ''' </summary>
    Private Function GetDate(dtKeHoach As DataTable, Tuan_thu As Integer) As DateTime
        Dim detailRows() As DataRow

        detailRows = dtKeHoach.Select("Tuan_thu='" & Tuan_thu & "'")
        If detailRows.Length > 0 Then
            Return CDate(detailRows(0)("Tu_ngay"))
        End If
        Return Nothing
    End Function
#End Region
    Private Sub btnThoat_Click(sender As Object, e As EventArgs) Handles btnThoat.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Deletes the focused class only after four checks pass in order: the period is not locked,
    ''' the class's own lock flag is not set, the user confirms, and no student is enrolled.
    ''' </summary>
    Private Sub mnXoaLop_Click(sender As Object, e As EventArgs) Handles mnXoaLop.Click
        Try

            If GetLockKyDangKy(mKy_dang_ky) Then
                Thongbao("Dữ liệu đang được khóa, bạn không thể chỉnh sửa", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If

            Dim row As DataRow = bgrvDanhSach.GetFocusedDataRow()
            If IsNothing(row) Then Exit Sub
            ' An empty Lock_lop_tc counts as unlocked.
            If Not String.IsNullOrEmpty(row("Lock_lop_tc").ToString) Then
                If CBool(row("Lock_lop_tc").ToString) = True Then
                    MessageBox.Show("Lớp tín chỉ này đã khóa, bạn không thể chỉnh sửa./.", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If

            End If
            If DialogResult.Yes = MessageBox.Show("Bạn có chắc chắn muốn xóa lớp tín chỉ này ?", "Thông báo", MessageBoxButtons.YesNo, MessageBoxIcon.Information) Then

                Dim mIDLop As Integer = CInt(bgrvDanhSach.GetFocusedDataRow()("ID_lop_tc"))
                ' Counts enrolled students; any count above zero blocks the delete and tells the
                ' user to cancel the class instead.
                Dim sql As String = "Select COUNT(ID_sv) AS SL FROM STU_DanhSachLopTinChi WHERE ID_lop_tc=" & mIDLop
                Dim dtCheck As DataTable = ESSConnect.Connect.SelectTable(sql, False, ESSConnect.CacheConnect.CacheExpiryTime.FiveMinutes)

                If dtCheck.Rows.Count > 0 Then
                    If IsNumeric(dtCheck.Rows(0)("SL")) Then
                        If dtCheck.Rows(0)("SL") > 0 Then
                            Thongbao("Lớp này đã có sinh viên đăng ký, bạn hãy hủy lớp thay vì xóa", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                            Exit Sub
                        End If
                    End If
                End If


                Dim mMont As New MonTinChi_Bussines
                mMont.Xoa_ESSLopTinChi(mIDLop)
                ' Logs event 70103 with the class name. The name is read from the focused row,
                ' which is still in the grid because the reload has not happened yet.
                SaveLog(70103, LoaiSuKien.Xoa, gobjUser.UserName & " xóa lớp tín chỉ " & bgrvDanhSach.GetFocusedDataRow()("Ten_lop_tc") & " ID_lop_tc: " & mIDLop)

                btnReload_Click(Nothing, Nothing)
            End If

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Shows or hides the programme, major and course columns together; any exception is ignored.
    ''' </summary>
    Private Sub ckHienThiTatCa_CheckedChanged(sender As Object, e As EventArgs) Handles ckHienThiTatCa.CheckedChanged
        Try
            colChuongTrinh.Visible = ckHienThiTatCa.Checked
            colChuyenNganh.Visible = ckHienThiTatCa.Checked
            colKhoaHoc.Visible = ckHienThiTatCa.Checked
        Catch ex As Exception
        End Try
    End Sub


    ''' <summary>
    ''' The three grid views share this handler. Any held modifier key cancels a drag, and only a
    ''' left click on a data row (RowHandle at or above zero) is recorded.
    ''' </summary>
    Private Sub grvHinhThuc_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles bgrvDanhSach.MouseDown, grvGiaoVien.MouseDown, grvPhongHoc.MouseDown
        Dim View As GridView = TryCast(sender, GridView)
        downHitInfo = Nothing

        Dim hitInfo As GridHitInfo = View.CalcHitInfo(New Point(e.X, e.Y))
        If Control.ModifierKeys <> Keys.None Then Return

        If e.Button = MouseButtons.Left AndAlso hitInfo.RowHandle >= 0 Then downHitInfo = hitInfo

    End Sub

    Private Sub grvHinhThuc_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs) Handles bgrvDanhSach.MouseMove, grvGiaoVien.MouseMove, grvPhongHoc.MouseMove
        Dim View As GridView = TryCast(sender, GridView)
        If e.Button = MouseButtons.Left AndAlso downHitInfo IsNot Nothing Then

            Dim dragSize As Size = SystemInformation.DragSize
            ' The rectangle has the system drag size and is centred on the press point. With a 4x4
            ' size and a press at (100,50), it spans (98,48) to (102,52), and leaving it starts
            ' the drag.
            Dim dragRect As New Rectangle(New Point(CType((downHitInfo.HitPoint.X - dragSize.Width / 2), Integer), CType((downHitInfo.HitPoint.Y - dragSize.Height / 2), Integer)), dragSize)

            If Not dragRect.Contains(New Point(e.X, e.Y)) Then
                Dim dr As DataRow = View.GetDataRow(downHitInfo.RowHandle)
                ' Rows whose table has ID_lop_tc are never dragged, so only teacher and room rows
                ' start a drag.
                If Not dr.Table.Columns.Contains("ID_lop_tc") Then
                    View.GridControl.DoDragDrop(dr, DragDropEffects.Move)
                    downHitInfo = Nothing
                    ' Marks the mouse event handled so the grid does not also act on this move.
                    DXMouseEventArgs.GetMouseArgs(e).Handled = True
                End If
            End If
        End If
    End Sub


    ''' <summary>
    ''' All three grid controls accept a Move drop only when the payload is a DataRow; any other
    ''' data is refused.
    ''' </summary>
    Private Sub grcDanhSach_DragOver(ByVal sender As Object, ByVal e As DragEventArgs) Handles grcDanhSach.DragOver, grcGiaoVien.DragOver, grcPhongHoc.DragOver
        If e.Data.GetDataPresent(GetType(DataRow)) Then
            e.Effect = DragDropEffects.Move
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

End Class
