' Runs automatic timetabling and deletes credit-class plan data for the selected registration term
' (Ky_dang_ky). Two handlers post the term as JSON to a scheduling endpoint and open the returned
' timetable in frmThoiKhoaBieu_TuDong_View; one sends an empty class list, the other a class-ID
' list chosen in lorlaVia_LuaChonLopTinChi. Three handlers delete data: one subject through a
' stored procedure, or every class of the term, or only the chosen classes, through direct SQL.
' Each delete then rebuilds mkhMonCT and calls HienThiKeHoach to redraw the grid. Long steps run
' behind a DevExpress wait form, which every Finally closes.
Imports DevExpress.Utils
Imports DevExpress.XtraBars.Helpers
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraSplashScreen
Imports ESS
Imports ESSConnect
Imports API
Partial Public Class frmKeHoachMonChiTietListVALLALIN
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Schedules the whole term: unlike the selected-class handler, it sends an empty ID_lop_tcs
    ''' and does not check Ky_dang_ky or luDot first.
    ''' </summary>
    Private Sub btnXepTKBALLAPI_Click(sender As Object, e As EventArgs) Handles btnXepTKBALLAPI.Click
        Try
            SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
            SplashScreenManager.Default.SetWaitFormCaption("Loading ...")
            SplashScreenManager.Default.SetWaitFormDescription("Đang xếp thời khóa biểu ...")
            Dim _url = ""
            ' Each recognised school code reads the same SchedulingApi setting. Any other code
            ' leaves _url empty, which is refused below.
            If (gMa_truong = "PELLEFEN") Then
                _url = System.Configuration.ConfigurationManager.AppSettings("SchedulingApi")
            ElseIf (gMa_truong = "SOLVIVAN") Then
                _url = System.Configuration.ConfigurationManager.AppSettings("SchedulingApi")
            ElseIf (gMa_truong = "IXNOREX") Then
                _url = System.Configuration.ConfigurationManager.AppSettings("SchedulingApi")
            ElseIf (gMa_truong = "DEMO") Then
                _url = System.Configuration.ConfigurationManager.AppSettings("SchedulingApi")
            End If
            If _url = "" Then
                MessageBox.Show("Không xác định được mã trường của bạn để thực hiện xếp tự động! Liên hệ với kỹ thuật", "Xác nhận", MessageBoxButtons.OK, MessageBoxIcon.Question)
                ' Exit Sub still runs the Finally block, so the wait form opened above is closed.
                Exit Sub
            End If
            ' The anonymous object is serialized to JSON with the property names ID_lop_tcs and
            ' Ky_dang_ky. An empty ID_lop_tcs is the only difference between this request and the
            ' one from the selected-class run.
            Dim _objInputPCQNH As Object = New With {.ID_lop_tcs = "", .Ky_dang_ky = Ky_dang_ky}
            Dim _objOutPutXepTKB As New API_NORDANOR.objOutPutXepTKB
            ' The response body is deserialized straight into objOutPutXepTKB. If it deserializes
            ' to Nothing, or Data is empty, no view opens and no message appears. If Data is
            ' Nothing, ToString throws and the Catch shows the message.
            _objOutPutXepTKB = Newtonsoft.Json.JsonConvert.DeserializeObject(Of API_NORDANOR.objOutPutXepTKB)(API_NORDANOR.mdlCommonAPI_NORDANOR.CallApi_Post(_url, Newtonsoft.Json.JsonConvert.SerializeObject(_objInputPCQNH)))
            If _objOutPutXepTKB IsNot Nothing Then
                If _objOutPutXepTKB.Data.ToString <> "" Then
                    ' The wait form is closed before the modal view opens so it does not stay over
                    ' the result. CloseForm(False) does not throw if the form is already closed,
                    ' so the second call in Finally is harmless.
                    SplashScreenManager.CloseForm(False)
                    Dim frmThoiKhoaBieu_TuDong_View As New frmThoiKhoaBieu_TuDong_View(_objOutPutXepTKB.Data)
                    frmThoiKhoaBieu_TuDong_View.ShowDialog()
                End If
            End If
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub
    Private Sub btnXepTuDongLopChiDinhApi_Click(sender As Object, e As EventArgs) Handles btnXepTuDongLopChiDinhApi.Click
        Try
            ' DataTable.Copy gives the dialog its own copy of the class table, so changes made in
            ' the dialog do not reach dtLop_tin_chi.
            Dim frm As New lorlaVia_LuaChonLopTinChi(dtLop_tin_chi.Copy())
            frm.StartPosition = FormStartPosition.CenterScreen
            frm.ShowDialog()
            ' The dialog reports its selection through Tag: an empty value means nothing was
            ' chosen, and the handler then does nothing.
            If frm.Tag <> "" Then
                SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
                SplashScreenManager.Default.SetWaitFormCaption("Loading ...")
                SplashScreenManager.Default.SetWaitFormDescription("Đang xếp thời khóa biểu ...")
                Dim _url = ""
                If (gMa_truong = "PELLEFEN") Then
                    _url = System.Configuration.ConfigurationManager.AppSettings("SchedulingApi")
                ElseIf (gMa_truong = "SOLVIVAN") Then
                    _url = System.Configuration.ConfigurationManager.AppSettings("SchedulingApi")
                ElseIf (gMa_truong = "IXNOREX") Then
                    _url = System.Configuration.ConfigurationManager.AppSettings("SchedulingApi")
                ElseIf (gMa_truong = "DEMO") Then
                    _url = System.Configuration.ConfigurationManager.AppSettings("SchedulingApi")
                End If
                If _url = "" Then
                    MessageBox.Show("Không xác định được mã trường của bạn để thực hiện xếp tự động! Liên hệ với kỹ thuật", "Xác nhận", MessageBoxButtons.OK, MessageBoxIcon.Question)
                    Exit Sub
                End If
                ' Tag is passed unchanged as ID_lop_tcs, so the endpoint receives the same
                ' selection text that the delete handler places into an SQL IN list.
                Dim _objInputPCQNH As Object = New With {.ID_lop_tcs = frm.Tag, .Ky_dang_ky = Ky_dang_ky}
                Dim _objOutPutXepTKB As New API_NORDANOR.objOutPutXepTKB
                _objOutPutXepTKB = Newtonsoft.Json.JsonConvert.DeserializeObject(Of API_NORDANOR.objOutPutXepTKB)(API_NORDANOR.mdlCommonAPI_NORDANOR.CallApi_Post(_url, Newtonsoft.Json.JsonConvert.SerializeObject(_objInputPCQNH)))
                If _objOutPutXepTKB IsNot Nothing Then
                    If _objOutPutXepTKB.Data.ToString <> "" Then
                        SplashScreenManager.CloseForm(False)
                        Dim frmThoiKhoaBieu_TuDong_View As New frmThoiKhoaBieu_TuDong_View(_objOutPutXepTKB.Data)
                        frmThoiKhoaBieu_TuDong_View.ShowDialog()
                    End If
                End If
            End If
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub
    Private Sub btnXoa_Click(sender As Object, e As EventArgs) Handles btnXoa.Click
        Try
            ' Both a nonzero term and a chosen batch are required before anything is deleted.
            If Ky_dang_ky = 0 Or luDot.Text = "" Then
                MessageBox.Show("Vui lòng chọn đợt học tín chỉ")
                Exit Sub
            End If
            If DialogResult.Yes = MessageBox.Show("Bạn có muốn xóa môn này và lớp tín chỉ được tạo từ môn này khỏi kế hoạch ?", "Thông báo", MessageBoxButtons.YesNo, MessageBoxIcon.Question) Then
                ' The row comes from the focused grid row. If no row is focused, GetFocusedDataRow
                ' gives Nothing, the Item call throws, and the Catch reports it before anything is
                ' deleted.
                Dim _ID_kh_mon As Integer = CInt(grvDanhSach.GetFocusedDataRow().Item("ID_kh_mon"))
                Dim Ten_mon As Object = grvDanhSach.GetFocusedDataRow().Item("Ten_mon")
                Dim pv(1) As SqlClient.SqlParameter
                pv(0) = New SqlClient.SqlParameter("@ID_kh_mon", _ID_kh_mon)
                pv(1) = New SqlClient.SqlParameter("@Ky_dang_ky", Ky_dang_ky)
                ' The stored procedure receives the subject-plan ID and the term. The rows it
                ' removes are decided inside the procedure.
                Connect.ExecuteSP("PLAN_KeHoachMon_Delete_Also_LopTinChi", pv)
                ' The business object is rebuilt from mHoc_ky, mNam_hoc and mdsID_lops before
                ' HienThiKeHoach runs. Every delete handler in this class keeps this order.
                mkhMonCT = New Bussines.KehoachMonChiTiet_BLL(mHoc_ky, mNam_hoc, mdsID_lops)
                HienThiKeHoach()
                ' The log entry (event 733, delete type) is written only if the procedure did not
                ' throw, and it records the user and subject name.
                SaveLog(733, LoaiSuKien.Xoa, gobjUser.UserName & " xóa môn " & Ten_mon)
            End If
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub btnXoaTatCa_Click(sender As Object, e As EventArgs) Handles btnXoaTatCa.Click
        Try

            If Ky_dang_ky = 0 Or luDot.Text = "" Then
                MessageBox.Show("Vui lòng chọn đợt học tín chỉ")
                Exit Sub
            End If
            If DialogResult.Yes = MessageBox.Show("Bạn có muốn xóa tất cả môn này và lớp tín chỉ được tạo từ môn này khỏi kế hoạch ?", "Thông báo", MessageBoxButtons.YesNo, MessageBoxIcon.Question) Then
                SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
                SplashScreenManager.Default.SetWaitFormCaption("Loading ...")
                ' Events go first because they are found by joining through PLAN_LopTinChi_TC. If
                ' the classes were deleted first, this join would match nothing and the events
                ' would remain. Ky_dang_ky is concatenated into the SQL as a number.
                Connect.Execute(" DELETE PLAN_SukiensTinChi_TC WHERE ID IN  " &
" (  SELECT a.ID FROM PLAN_SukiensTinChi_TC a JOIN " &
"  PLAN_LopTinChi_TC b ON b.ID_lop_tc = a.ID_lop_tc JOIN  " &
" PLAN_MonTinChi_TC c ON c.ID_mon_tc = b.ID_mon_tc " &
" WHERE c.Ky_dang_ky = " & Ky_dang_ky & " )")
                ' Removes every class whose subject belongs to the term. The PLAN_MonTinChi_TC
                ' rows themselves are not deleted here.
                Connect.Execute(" DELETE PLAN_LopTinChi_TC WHERE ID_lop_tc IN " &
" ( " &
"     SELECT b.ID_lop_tc FROM PLAN_MonTinChi_TC a JOIN " &
"     PLAN_LopTinChi_TC b ON b.ID_mon_tc = a.ID_mon_tc " &
"     WHERE a.Ky_dang_ky = " & Ky_dang_ky & " )")
                mkhMonCT = New Bussines.KehoachMonChiTiet_BLL(mHoc_ky, mNam_hoc, mdsID_lops)
                HienThiKeHoach()
                ' Closed before the success message so the wait form does not cover it. Finally
                ' closes it again without error.
                SplashScreenManager.CloseForm(False)
                mdlMsg.Thongbao("Thành công", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    ''' <summary>
    ''' Same cascade as delete-all, but limited to the classes chosen in the dialog.
    ''' </summary>
    Private Sub btnXoaTheoLopChiDinh_Click(sender As Object, e As EventArgs) Handles btnXoaTheoLopChiDinh.Click
        Try
            If Ky_dang_ky = 0 Or luDot.Text = "" Then
                MessageBox.Show("Vui lòng chọn đợt học tín chỉ")
                Exit Sub
            End If
            Dim frm As New lorlaVia_LuaChonLopTinChi(dtLop_tin_chi.Copy)
            frm.StartPosition = FormStartPosition.CenterScreen
            frm.ShowDialog()
            If frm.Tag <> "" Then
                If DialogResult.Yes = MessageBox.Show("Bạn có muốn xóa tất cả môn này và lớp tín chỉ được tạo từ môn này khỏi kế hoạch ?", "Thông báo", MessageBoxButtons.YesNo, MessageBoxIcon.Question) Then
                    SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
                    SplashScreenManager.Default.SetWaitFormCaption("Loading ...")
                    ' Events are filtered by both the term and the chosen class IDs. Tag goes
                    ' inside IN (...), so it must be a comma-separated list of numeric class IDs.
                    Connect.Execute(" DELETE PLAN_SukiensTinChi_TC WHERE ID IN  " &
" (  SELECT a.ID FROM PLAN_SukiensTinChi_TC a JOIN " &
"  PLAN_LopTinChi_TC b ON b.ID_lop_tc = a.ID_lop_tc JOIN  " &
" PLAN_MonTinChi_TC c ON c.ID_mon_tc = b.ID_mon_tc " &
" WHERE c.Ky_dang_ky = " & Ky_dang_ky & " AND a.ID_lop_tc in (" & frm.Tag & ")" & " )")
                    ' The class delete filters only on the chosen IDs, not the term. It runs after
                    ' the event delete for the same join reason as in delete-all.
                    Connect.Execute("DELETE PLAN_LopTinChi_TC WHERE ID_lop_tc IN (" & frm.Tag & ")")
                    mkhMonCT = New Bussines.KehoachMonChiTiet_BLL(mHoc_ky, mNam_hoc, mdsID_lops)
                    HienThiKeHoach()
                    SplashScreenManager.CloseForm(False)
                    mdlMsg.Thongbao("Thành công", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End If
            End If


        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub
End Class
